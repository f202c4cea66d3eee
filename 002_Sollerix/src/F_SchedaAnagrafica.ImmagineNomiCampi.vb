' Handlers on the record form fill in postcode, town and province from a lookup, manage the
' record's photo and rename nine custom field labels. The photo path stores each image as bytes in
' TabellaImmagini, keyed by the record's Indice and the type 'ImmagineAnagrafica'.
' PercorsoImmagine.Text holds the pending photo action: a file path to save, the marker
' "CancellaImmagine" to delete, or empty for nothing pending. Picking and clearing a photo only
' change the screen and set Modificato; SalvaImmagine later writes the change to the database. The
' label handlers rename a label and then save all nine names in TabellaConfigurazioni through
' SalvaNomeCampo, which runs commands on ConnessioneDB without opening it, so it must already be
' open.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    'ricerca cap / comuni / provincia
    Private Sub Comune_LostFocus(sender As Object, e As System.EventArgs) Handles Comune.LostFocus
        ' Fills only when a lookup match is shown and both Cap and Provincia are still empty, so
        ' values the user typed are not overwritten.
        If ComuneTrovato.Visible = True And Cap.Text = "" And Provincia.Text = "" Then

            ' The found values follow the style of the address: "VIA ROMA" gives upper-case
            ' values, "Via Roma" copies them as shown; an address with no letters, or an empty
            ' one, equals its UCase and so also takes the upper-case branch.
            If Indirizzo.Text = UCase(Indirizzo.Text) Then

                Cap.Text = UCase(CapTrovato.Text)
                Comune.Text = UCase(ComuneTrovato.Text)
                Provincia.Text = UCase(ProvinciaTrovata.Text)

            Else

                Cap.Text = CapTrovato.Text
                Comune.Text = ComuneTrovato.Text
                Provincia.Text = ProvinciaTrovata.Text

            End If

            ' The lookup fields are closed only after a match has been copied; otherwise they stay
            ' as they are.
            ChiudiCampiRiceraComuni()
        End If
    End Sub


    'selzione immagine / foto
    Private Sub SelezionaImmagine_Click(sender As System.Object, _
                                        e As System.EventArgs) Handles SelezionaImmagine.Click

        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"
        ' Clearing the name stops the dialog from offering the previously chosen file.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine / foto da associare all'anagrafica selezionata..."
        OpenFileDialog1.InitialDirectory = _
            Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        'visualizza finestra selezione immagine
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' ImageLocation only previews the file; nothing reaches the database until
            ' SalvaImmagine reads the path kept in PercorsoImmagine.
            Immagine.ImageLocation = OpenFileDialog1.FileName
            PercorsoImmagine.Text = OpenFileDialog1.FileName
            ImmagineAnagrafica.Checked = True
            ' Marks the record as changed, since the photo is saved together with the rest of the
            ' record.
            Modificato = True
        End If

    End Sub

    'cancell immagine / foto
    Private Sub CancImmagine_Click(sender As System.Object, _
                                   e As System.EventArgs) Handles CancImmagine.Click

        ' Only the screen is cleared here; the stored row is deleted later, when SalvaImmagine
        ' finds the marker below.
        Immagine.Image = ImmagineNoImage.Image
        ' Marker value that SalvaImmagine checks for before anything else.
        PercorsoImmagine.Text = "CancellaImmagine"
        ImmagineAnagrafica.Checked = False
        Modificato = True
    End Sub

    ''' <summary>
    ''' Removes every photo row of this record, whatever their number; the caller passes
    ''' Indice.Text, which is implicitly converted to Long, so non-numeric text makes the call
    ''' throw.
    ''' </summary>
    Sub CancellaImmagine(IndiceDaCancellare As Long)
        Dim CmdScriviDB As New OleDbCommand

        g_Comando = "DELETE from TabellaImmagini where indiceAssociato = " & IndiceDaCancellare & " and tipo = 'ImmagineAnagrafica' "
        CmdScriviDB.CommandText = g_Comando
        CmdScriviDB.Connection = ConnessioneDB
        CmdScriviDB.ExecuteNonQuery()

        CmdScriviDB.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the pending photo action: it deletes first when the marker is set, then, if a path
    ''' remains, reads the whole file and inserts it as a new row in place of the old one.
    ''' </summary>
    Sub SalvaImmagine()
        Dim InStream As FileStream
        Dim img() As Byte
        Dim connString As String 'sql

        ' The deletion is handled first and the path is emptied, so the check below then exits
        ' without inserting anything.
        If PercorsoImmagine.Text = "CancellaImmagine" Then
            CancellaImmagine(Indice.Text)
            PercorsoImmagine.Text = ""
            Immagine.Image = ImmagineNoImage.Image
        End If

        ' Empty means no photo change is pending, or only a deletion was requested and it has just
        ' been done.
        If PercorsoImmagine.Text = "" Then
            Exit Sub
        End If

        ' definisco l'istruzione per prendere i dati
        connString = "SELECT * FROM TabellaImmagini "


        ' gestire eventuali eccezioni 
        Try
            'apre il fileStream dal file
            InStream = New FileStream(PercorsoImmagine.Text, FileMode.Open, FileAccess.Read)
            'crea un vettore abbastanza grande da contenere il file
            ReDim img(InStream.Length - 1)
            'legge il file
            InStream.Read(img, 0, InStream.Length)
            'chiude il filestream
            InStream.Close()

            ' creo il data adapter e command builder
            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter(connString, ConnessioneDB)
            ' The builder attached to the adapter lets adapter.Update generate the INSERT for the
            ' new row; the variable is never used again. Fill reads every existing row into the
            ' DataSet, but those rows stay unchanged, so Update sends only the one insert.
            Dim command As OleDbCommandBuilder = New OleDbCommandBuilder(adapter)

            ' svuoto l'oggetto DataSet con i datarecord loccorrenti
            Dim images As New DataSet()

            ' creo lo schema
            adapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            ' adapto i dati sulla struttura del dataset
            adapter.Fill(images, "TabellaImmagini")

            ' creo un nuovo record
            Dim DR As DataRow = images.Tables("TabellaImmagini").NewRow()
            ' inserisco i valori
            DR("Immagine") = img ' memorizzo i byte
            ' Tipo and IndiceAssociato match the filters used by CancellaImmagine and
            ' CaricaImmagine. Val("12") gives 12, Val("12abc") gives 12 and Val("") gives 0.
            DR("Tipo") = "ImmagineAnagrafica"
            DR("IndiceAssociato") = Val(Indice.Text)


            ' inserisco una linea al DataSet
            images.Tables("TabellaImmagini").Rows.Add(DR)

            ' The old rows are deleted while the new one still exists only in the DataSet, so this
            ' delete cannot touch it, and the record is left with a single photo row.
            CancellaImmagine(Indice.Text)

            ' aggiorno la tabella su Database Access
            adapter.Update(images, "TabellaImmagini")

            ' Clearing the path stops a second save from inserting the same image again.
            PercorsoImmagine.Text = ""
            ImmagineAnagrafica.Checked = True

        Catch ex As Exception
            MessageBox.Show("Errore: " & ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Shows the photo of the current record from the first matching row; with no row, an empty
    ''' value or an error, the placeholder image is shown.
    ''' </summary>
    Sub CaricaImmagine()
        ' definisco l'istruzione per prendere i dati
        Dim connString As String = "SELECT * FROM TabellaImmagini " & _
          "where indiceassociato = " & Val(Indice.Text) & " and tipo = 'ImmagineAnagrafica' "

        ' Declared outside the Try so that Finally can close it even when the query fails.
        Dim reader As OleDbDataReader = Nothing
        ' gestire eventuali eccezioni 
        Try
            ' creo un Command con la connessione Database gi aperta
            Dim CmdLeggiDB As New OleDbCommand(connString, ConnessioneDB)
            ' definisco il buffer
            Dim bufferSize As Integer = 300000
            Dim outbyte(bufferSize - 1) As Byte

            ' eseguo il reader
            reader = CmdLeggiDB.ExecuteReader(CommandBehavior.SequentialAccess)


            ' controllo se ho dati
            If reader.HasRows Then
                ' leggo una linea alla volta

                reader.Read()
                ' prendo i byte di quell linea
                Dim retval() As Byte = CType(reader("Immagine"), Byte())


                ' se hi byte
                If retval.Length > 0 Then
                    ' con un MemoryStream ricostruisco un'immagine
                    Dim ms As New MemoryStream(retval, True)
                    ' The stream already wraps retval, so Write copies the bytes onto themselves
                    ' and moves Position to the end; resetting it to 0 lets Bitmap decode from the
                    ' first byte.
                    ms.Write(retval, 0, retval.Length)
                    ms.Position = 0

                    Dim bmpSorgente As Bitmap = New Bitmap(ms)
                    ' The copy no longer depends on the stream behind bmpSorgente, so the source
                    ' bitmap and ms can be released while the copy stays on screen.
                    Dim bmpTemp As Bitmap = New Bitmap(bmpSorgente)
                    bmpSorgente.Dispose()
                    Immagine.Image = bmpTemp
                    ' StretchImage fills the box and does not keep the aspect ratio.
                    Immagine.SizeMode = PictureBoxSizeMode.StretchImage
                    ' chiudo il MemoryStream
                    ms.Close()
                    ImmagineAnagrafica.Checked = True

                Else 'if retval.Length > 0 Then
                    ' The row exists but the stored value is empty, so the placeholder is shown
                    ' and the record counts as having no photo.
                    Immagine.Image = ImmagineNoImage.Image
                    ImmagineAnagrafica.Checked = False
                End If '  If retval.Length > 0 Then

            Else ' n reader has rows
                ' No stored photo for this record.
                Immagine.Image = ImmagineNoImage.Image
                ImmagineAnagrafica.Checked = False
            End If '' controllo se ho dati
        Catch ex As Exception
            ' On any error, such as bytes that cannot be decoded, the placeholder is shown, but
            ' ImmagineAnagrafica keeps its previous state.
            Immagine.Image = ImmagineNoImage.Image
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub


    ''nomi campi
    Private Sub LabelCampo1_Click(sender As Object, e As EventArgs) Handles LabelCampo1.Click
        ' Any error from here on is skipped and execution continues with the next statement, so
        ' the handler always reaches CaricaNomiCampi.
        On Error Resume Next
        F_Password.Titolo.Text = "Nome campo 1:"
        F_Password.ValoreProposto.Text = Mid(LabelCampo1.Text, 1, Len(LabelCampo1.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        ' The dialog is modal; after it closes, the handler reads the entered value from
        ' g_PasswordValore.
        F_Password.ShowDialog()

        ' A blank or whitespace-only value leaves the label unchanged.
        If Trim(g_PasswordValore) <> "" Then
            ' The label is renamed and saved only when ControllaNomeCampi returns True for this
            ' value and the key "LabelCampo1".
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo1") = True Then
                LabelCampo1.Text = g_PasswordValore & ":"
                ' SalvaNomeCampo writes all nine label texts, not only this one.
                SalvaNomeCampo()
            End If
        End If

        ' Runs whether or not the name changed.
        CaricaNomiCampi()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same flow as LabelCampo1_Click, for field 2 and the key "LabelCampo2".
    ''' </summary>
    Private Sub LabelCampo2_Click(sender As Object, e As EventArgs) Handles LabelCampo2.Click
        On Error Resume Next
        F_Password.Titolo.Text = "Nome campo 2:"
        F_Password.ValoreProposto.Text = Mid(LabelCampo2.Text, 1, Len(LabelCampo2.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()

        If Trim(g_PasswordValore) <> "" Then
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo2") = True Then
                LabelCampo2.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If
        End If

        CaricaNomiCampi()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same flow as LabelCampo1_Click, for field 3.
    ''' </summary>
    Private Sub LabelCampo3_Click(sender As Object, e As EventArgs) Handles LabelCampo3.Click
        On Error Resume Next
        F_Password.Titolo.Text = "Nome campo 3:"
        F_Password.ValoreProposto.Text = Mid(LabelCampo3.Text, 1, Len(LabelCampo3.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()

        If Trim(g_PasswordValore) <> "" Then
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo3") = True Then
                LabelCampo3.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If
        End If

        CaricaNomiCampi()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same flow as LabelCampo1_Click, for field 4.
    ''' </summary>
    Private Sub LabelCampo4_Click(sender As Object, e As EventArgs) Handles LabelCampo4.Click
        On Error Resume Next
        F_Password.Titolo.Text = "Nome campo 4:"
        F_Password.ValoreProposto.Text = Mid(LabelCampo4.Text, 1, Len(LabelCampo4.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()

        If Trim(g_PasswordValore) <> "" Then
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo4") = True Then
                LabelCampo4.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If
        End If

        CaricaNomiCampi()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same flow as LabelCampo1_Click, for field 5.
    ''' </summary>
    Private Sub LabelCampo5_Click(sender As Object, e As EventArgs) Handles LabelCampo5.Click
        On Error Resume Next
        F_Password.Titolo.Text = "Nome campo 5:"
        F_Password.ValoreProposto.Text = Mid(LabelCampo5.Text, 1, Len(LabelCampo5.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()

        If Trim(g_PasswordValore) <> "" Then
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo5") = True Then
                LabelCampo5.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If
        End If

        CaricaNomiCampi()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same flow as LabelCampo1_Click, for field 6.
    ''' </summary>
    Private Sub LabelCampo6_Click(sender As Object, e As EventArgs) Handles LabelCampo6.Click
        On Error Resume Next
        F_Password.Titolo.Text = "Nome campo 6:"
        F_Password.ValoreProposto.Text = Mid(LabelCampo6.Text, 1, Len(LabelCampo6.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()

        If Trim(g_PasswordValore) <> "" Then
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo6") = True Then
                LabelCampo6.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If
        End If

        CaricaNomiCampi()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same flow as LabelCampo1_Click, for field 7.
    ''' </summary>
    Private Sub LabelCampo7_Click(sender As Object, e As EventArgs) Handles LabelCampo7.Click
        On Error Resume Next
        F_Password.Titolo.Text = "Nome campo 7:"
        F_Password.ValoreProposto.Text = Mid(LabelCampo7.Text, 1, Len(LabelCampo7.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()

        If Trim(g_PasswordValore) <> "" Then
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo7") = True Then
                LabelCampo7.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If
        End If

        CaricaNomiCampi()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same flow as LabelCampo1_Click, for field 8.
    ''' </summary>
    Private Sub LabelCampo8_Click(sender As Object, e As EventArgs) Handles LabelCampo8.Click
        On Error Resume Next
        F_Password.Titolo.Text = "Nome campo 8:"
        F_Password.ValoreProposto.Text = Mid(LabelCampo8.Text, 1, Len(LabelCampo8.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()

        If Trim(g_PasswordValore) <> "" Then
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo8") = True Then
                LabelCampo8.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If
        End If

        CaricaNomiCampi()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same flow as LabelCampo1_Click, for field 9.
    ''' </summary>
    Private Sub LabelCampo9_Click(sender As Object, e As EventArgs) Handles LabelCampo9.Click
        On Error Resume Next
        F_Password.Titolo.Text = "Nome campo 9:"
        F_Password.ValoreProposto.Text = Mid(LabelCampo9.Text, 1, Len(LabelCampo9.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()

        If Trim(g_PasswordValore) <> "" Then
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo9") = True Then
                LabelCampo9.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If
        End If

        CaricaNomiCampi()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Saves the nine label texts, colon included and each passed through ConvertiInStringa: it
    ''' updates when a row with indice &gt; 0 exists and inserts one otherwise.
    ''' </summary>
    Sub SalvaNomeCampo()
        Dim CmdScriviDB As New OleDbCommand
        Dim ReadDB As OleDbDataReader

        g_Comando = "Select Indice from TabellaConfigurazioni where indice > 0 "
        CmdScriviDB.CommandText = g_Comando
        CmdScriviDB.Connection = ConnessioneDB
        ReadDB = CmdScriviDB.ExecuteReader()

        'aggiorna nuovo record
        If ReadDB.HasRows = True Then
            ' The UPDATE has no WHERE clause, so every row in TabellaConfigurazioni receives the
            ' same nine names.
            g_Comando = "UPDATE TabellaConfigurazioni SET "
            g_Comando = g_Comando & "NomeCampo1 = '" & ConvertiInStringa(LabelCampo1.Text) & "', "
            g_Comando = g_Comando & "NomeCampo2 = '" & ConvertiInStringa(LabelCampo2.Text) & "', "
            g_Comando = g_Comando & "NomeCampo3 = '" & ConvertiInStringa(LabelCampo3.Text) & "', "
            g_Comando = g_Comando & "NomeCampo4 = '" & ConvertiInStringa(LabelCampo4.Text) & "', "
            g_Comando = g_Comando & "NomeCampo5 = '" & ConvertiInStringa(LabelCampo5.Text) & "', "
            g_Comando = g_Comando & "NomeCampo6 = '" & ConvertiInStringa(LabelCampo6.Text) & "', "
            g_Comando = g_Comando & "NomeCampo7 = '" & ConvertiInStringa(LabelCampo7.Text) & "', "
            g_Comando = g_Comando & "NomeCampo8 = '" & ConvertiInStringa(LabelCampo8.Text) & "', "
            g_Comando = g_Comando & "NomeCampo9 = '" & ConvertiInStringa(LabelCampo9.Text) & "'"


            'crea nuovo record
        Else
            ' Reached only when no row has indice > 0.
            g_Comando = "INSERT INTO TabellaConfigurazioni (NomeCampo1, NomeCampo2, NomeCampo3, NomeCampo4, NomeCampo5, NomeCampo6, NomeCampo7, NomeCampo8, NomeCampo9)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & ConvertiInStringa(LabelCampo1.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(LabelCampo2.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(LabelCampo3.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(LabelCampo4.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(LabelCampo5.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(LabelCampo6.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(LabelCampo7.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(LabelCampo8.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(LabelCampo9.Text) & "' "
            g_Comando = g_Comando & ")"

        End If '================================ 

        ' The reader must be closed before ExecuteNonQuery, because OleDb refuses a new command
        ' while a reader is open on the same connection.
        ReadDB.Close()
        CmdScriviDB.CommandText = g_Comando
        CmdScriviDB.Connection = ConnessioneDB
        CmdScriviDB.ExecuteNonQuery()

        CmdScriviDB.Dispose()

    End Sub


End Class
