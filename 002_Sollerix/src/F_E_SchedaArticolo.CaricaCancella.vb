' Partial form that loads one ad row from the Inserzioni table into its controls, deletes the
' current ad, and finds an existing ad's index from its code. Continuing with an ad's creation
' checks the code, looks up the index by PartitaIva and CodiceArticolo, and then calls
' CaricaArticolo to fill the form. Every method shares the DichiarazioniGenerali connection and
' the g_Comando string. The Modificato flag is set True by user-edit handlers and reset to False
' after a load or a delete.
Partial Public Class F_E_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the controls from the row whose indice equals Val(Indice.Text), so "12abc" loads row
    ''' 12. When no row matches, the controls keep their current values.
    ''' </summary>
    Public Sub CaricaArticolo()
        Dim Reader As OleDb.OleDbDataReader
        Dim ComandoDB As New OleDb.OleDbCommand

        Me.Cursor = Cursors.WaitCursor
        Try

        '# Controllo se sono già ricevuti dei Click all'annuncio
        DichiarazioniGenerali.g_Comando = "Select * from Inserzioni where indice = " & Val(Indice.Text) & ""

        ComandoDB.CommandText = DichiarazioniGenerali.g_Comando
        ComandoDB.Connection = DichiarazioniGenerali.ConnessioneDBeSollerix
        ' Uses the shared connection, which must already be open, because ExecuteReader needs an
        ' open connection.
        Reader = ComandoDB.ExecuteReader

        Try
        If Reader.HasRows = True Then
            ' Only the first row is read.
            Reader.Read()

            Riga4.Text = FormatDateTime(CDate(Reader.Item("DataInserimento")), DateFormat.LongDate)
            ' These columns go straight into Text without a DBNull check. Only Click below is
            ' tested for DBNull.
            Stato.Text = Reader.Item("Stato")
            Offerta.Checked = Converti10(Reader.Item("Offerta"))

            Condizioni.Text = Reader.Item("Condizioni")

            RagioneSociale.Text = Reader.Item("RagioneSociale")
            Indirizzo.Text = Reader.Item("Indirizzo")
            Cap.Text = Reader.Item("Cap")
            Comune.Text = Reader.Item("Comune")
            Provincia.Text = Reader.Item("Provincia")
            PartitaIva.Text = Reader.Item("PartitaIva")

            TramiteTelefono.Checked = Converti10(Reader.Item("TramiteTelefono"))
            TramiteEmail.Checked = Converti10(Reader.Item("TramiteEmail"))
            Telefono.Text = Reader.Item("Telefono")
            Email.Text = Reader.Item("Email")
            Web.Text = Reader.Item("Web")
            Facebook.Text = Reader.Item("Facebook")

            Categoria.Text = Reader.Item("Categoria")

            CodiceArticolo.Text = Reader.Item("CodiceArticolo")
            DescrizioneArticolo255.Text = Reader.Item("DescrizioneArticolo255")
            SpecificheArticolo.Text = Reader.Item("SpecificheArticolo")

            Imponibile.Checked = Converti10(Reader.Item("Imponibile"))
            Ivato.Checked = Converti10(Reader.Item("Ivato"))

            ' Prices use g_DecimaliValuta decimals in the current culture's format, so 12.5 with 2
            ' decimals shows as 12.50.
            PrezzoImponibile.Text = FormatNumber(Reader.Item("PrezzoImponibile"), g_DecimaliValuta)
            PrezzoIvato.Text = FormatNumber(Reader.Item("PrezzoIvato"), g_DecimaliValuta)
            Prezzo.Text = FormatNumber(Reader.Item("Prezzo"), g_DecimaliValuta)

            CodiceIva.Text = Reader.Item("CodiceIva")


            ' A NULL Click count hides the label and leaves it reading zero.
            If IsDBNull(Reader("Click")) = False Then
                ClickRicevuti.Text = "Click ricevuti: " & (Reader.Item("Click"))
                ClickRicevuti.Visible = True
            Else
                ClickRicevuti.Text = "Click ricevuti: 0"
                ClickRicevuti.Visible = False
            End If

        End If
        Finally
        ' Closed in Finally, so the reader is released even if filling a control throws.
        Reader.Close()
        End Try

        ' Runs after the reader is closed, and also when no row was found.
        DownloadImmagine()

        Finally
        ' The cursor is restored even if loading throws. In that case the exception skips the
        ' reset of Modificato below.
        Me.Cursor = Cursors.Default
        End Try

        ' Reset last, because filling Telefono, Email, Web and Facebook fires their TextChanged
        ' handlers, which set Modificato to True.
        Modificato = False
    End Sub

    Private Sub Cancella_Click(sender As System.Object, e As System.EventArgs) Handles Cancella.Click
        Dim ComandoDB As New OleDb.OleDbCommand

        ' The checks run in order: an ad must be selected, no UploadImmagini process may be
        ' running, and the user must confirm. Any failed check returns before anything is deleted.
        If Val(Indice.Text) = 0 Then
            MsgBox("Selezionare l'annuncio da cancellare!", MsgBoxStyle.Critical)
            Return
        End If

        If ControllaSeProcessoAttivo("UploadImmagini") Then
            MsgBox("Attenzione carimento immagini in corso attendere...", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If MsgBox("Attenzione, cancellare l'annuncio relativo all'articolo: " & CodiceArticolo.Text & " - " & DescrizioneArticolo255.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Return
        End If

        DichiarazioniGenerali.g_Comando = "DELETE from Inserzioni where indice = " & Val(Indice.Text)

        ComandoDB.CommandText = DichiarazioniGenerali.g_Comando
        ComandoDB.Connection = DichiarazioniGenerali.ConnessioneDBeSollerix
        ' The row is deleted before the image requests, so a failed request cannot stop the
        ' delete.
        ComandoDB.ExecuteNonQuery()

        ComandoDB.Dispose()


        '# Se carcato cancello le immagini caricate per l'annuncio
        On Error Resume Next
        WebBrowserCancellazioneImmagineArticolo.Navigate(IndirizzoShop("https://e-commerce.example") & "/services/ewincanc/img/" & System.IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine.Text)))
        WebBrowserCancellazioneImmagineArticolo2.Navigate(IndirizzoShop("https://e-commerce.example") & "/services/ewincanc/img/" & System.IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine2.Text)))
        WebBrowserCancellazioneImmagineArticolo3.Navigate(IndirizzoShop("https://e-commerce.example") & "/services/ewincanc/img/" & System.IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine3.Text)))
        WebBrowserCancellazioneImmagineArticolo4.Navigate(IndirizzoShop("https://e-commerce.example") & "/services/ewincanc/img/" & System.IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine4.Text)))
        WebBrowserCancellazioneImmagineArticolo5.Navigate(IndirizzoShop("https://e-commerce.example") & "/services/ewincanc/img/" & System.IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine5.Text)))
        ' Restores normal error handling for the rest of the method.
        On Error GoTo 0

        Modificato = False

        F_PrimoAvvio.ESollerix.Visible = True

        If g_DisabilitaLogOperazioni = False Then
            ' Written before Nuovo_Click, so the code and description come from the deleted ad's
            ' controls.
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Articolo e-Sollerix cancellato (" & CodiceArticolo.Text & " - " & DescrizioneArticolo255.Text & ")", False)
        End If

        Nuovo_Click("", AcceptButton)
        F_MsgBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' MouseUp fires only for the user's mouse actions, so CaricaArticolo setting Checked does not
    ''' mark the form as modified.
    ''' </summary>
    Private Sub Offerta_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Offerta.MouseUp
        Modificato = True
    End Sub

    Private Sub TramiteTelefono_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TramiteTelefono.MouseUp
        Modificato = True
    End Sub

    Private Sub TramiteEmail_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TramiteEmail.MouseUp
        Modificato = True
    End Sub

    ''' <summary>
    ''' TextChanged also fires when the text is set in code, which is why CaricaArticolo resets
    ''' Modificato afterwards.
    ''' </summary>
    Private Sub Telefono_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Telefono.TextChanged
        Modificato = True
    End Sub

    Private Sub Email_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Email.TextChanged
        Modificato = True
    End Sub

    Private Sub Web_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Web.TextChanged
        Modificato = True
    End Sub

    Private Sub Imponibile_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Imponibile.MouseUp
        ' Boolean.GetHashCode gives 1 for True and 0 for False. Both states are saved together, so
        ' the stored pair stays consistent whichever box is clicked.
        ScriviVarInteger("F_E_SchedaArticolo_Imponibile", Imponibile.Checked.GetHashCode())
        ScriviVarInteger("F_E_SchedaArticolo_Ivato", Ivato.Checked.GetHashCode())
        Modificato = True
    End Sub

    Private Sub Ivato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ivato.MouseUp
        ScriviVarInteger("F_E_SchedaArticolo_Ivato", Ivato.Checked.GetHashCode())
        ScriviVarInteger("F_E_SchedaArticolo_Imponibile", Imponibile.Checked.GetHashCode())
        Modificato = True
    End Sub

    Private Sub ContinuaConLaCreazioneAnnuncio_Click(sender As System.Object, e As System.EventArgs) Handles ContinuaConLaCreazioneAnnuncio.Click
        ' The trimmed code must have at least 4 characters, so "  abc " (3 characters) is
        ' rejected.
        If Len(Trim(CodiceArticolo.Text)) < 4 Then
            MsgBox("Il codice dell'annuncio dev'essere composto da minimo 4 caratteri.", MsgBoxStyle.Critical)
            CodiceArticolo.Focus()
            Exit Sub
        End If

        CodiceArticolo.Text = Trim(CodiceArticolo.Text)

        ' For an existing code, the ad is reloaded from its index. Otherwise the form stays as it
        ' is for a new ad.
        If EsistenzaCodiceAnnuncio() Then
            Indice.Text = CaricaIndiceArticoloEsistenteDaCodice()
            CaricaArticolo()
        End If

        ' Runs in both cases, before focus moves to the description.
        ObbligoInserimentoCodice(False)
        DescrizioneArticolo255.Focus()
    End Sub

    ''' <summary>
    ''' Returns 0 when no ad matches the current PartitaIva and CodiceArticolo.
    ''' </summary>
    Public Function CaricaIndiceArticoloEsistenteDaCodice() As Long
        Dim Reader As OleDb.OleDbDataReader
        Dim ComandoDB As New OleDb.OleDbCommand

        CaricaIndiceArticoloEsistenteDaCodice = 0

        DichiarazioniGenerali.g_Comando = "Select Indice from Inserzioni where PartitaIva = ? and CodiceArticolo = ?"
        ComandoDB.CommandText = DichiarazioniGenerali.g_Comando
        ' OleDb binds ? placeholders by position, not by name, so these parameters must be added
        ' in the order they appear in the query.
        ComandoDB.Parameters.AddWithValue("@PartitaIva", PartitaIva.Text)
        ComandoDB.Parameters.AddWithValue("@CodiceArticolo", CodiceArticolo.Text)
        ComandoDB.Connection = DichiarazioniGenerali.ConnessioneDBeSollerix
        Reader = ComandoDB.ExecuteReader

        If Reader.HasRows = True Then
            Reader.Read()
            ' If several rows match, only the first row's Indice is returned.
            CaricaIndiceArticoloEsistenteDaCodice = Reader.Item("Indice")
        End If
        Reader.Close()

    End Function

    ''' <summary>
    ''' Like the other contact fields, any text change marks the form as modified.
    ''' </summary>
    Private Sub Facebook_TextChanged(sender As System.Object, e As System.EventArgs) Handles Facebook.TextChanged
        Modificato = True
    End Sub
End Class
