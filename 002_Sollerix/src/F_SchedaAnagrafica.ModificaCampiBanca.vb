' Drives the record-editing form for one registry entry: it fills drop-down lists from the
' database and from in-memory tables, switches buttons between create and edit mode, and tracks
' unsaved edits. The form-level flag Modificato is set by nearly every change handler, and is read
' elsewhere to decide whether there are unsaved changes. The current record's Indice value decides
' the mode: zero means a record not yet stored, any other number an existing one. Database reads
' build an OleDb command on the shared connection ConnessioneDB, after first writing the SQL text
' into the global g_Comando. Enter-key handlers chain focus through the fields in a fixed order.
Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

#Region "Routine richiamate all'apertura della maschera e alla digitazione di qualche carattere"
    ''' <summary>
    ''' Rebuilds the suggestion list each time the combo gets focus, so it reflects values saved
    ''' since the last visit. The caret and selection are captured first and written back after
    ''' Items.Clear, so clearing the list does not move the user's cursor.
    ''' </summary>
    Private Sub Campo5_GotFocus(sender As Object, e As EventArgs) Handles Campo5.GotFocus
        Dim Comando As New OleDb.OleDbCommand
        Dim NumeroSelezioneInizio As Long
        Dim NumeroSelezioneLunghezza As Long

        NumeroSelezioneInizio = Campo5.SelectionStart
        NumeroSelezioneLunghezza = Campo5.SelectionLength

        Campo5.Items.Clear()

        Campo5.SelectionStart = NumeroSelezioneInizio
        Campo5.SelectionLength = NumeroSelezioneLunghezza

        ' The query returns up to 99 distinct stored values that sort at or after the current
        ' text, in order. The parameter is the text plus a space, so typing "Ro" sends "Ro " and
        ' the list starts at values such as "Roma", because "m" sorts after a space. An empty box
        ' sends a single space, and the list then starts from the lowest stored values.
        g_Comando = " select Top 99 Campo5 from TabellaAnagrafiche where Campo5 >= ? group by Campo5 ORDER by Campo5 "
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@Valore", Campo5.Text & " ")
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Lettore.HasRows Then
            Do While Lettore.Read
                ' Blank stored values are skipped, so the list holds only real suggestions.
                If Lettore("Campo5") <> "" Then
                    Campo5.Items.Add(Lettore("Campo5"))
                End If
            Loop
        End If
        Lettore.Close()
    End Sub

    ''' <summary>
    ''' Same suggestion rebuild as Campo5_GotFocus, applied to Campo6 and its column.
    ''' </summary>
    Private Sub Campo6_GotFocus(sender As Object, e As EventArgs) Handles Campo6.GotFocus
        Dim Comando As New OleDb.OleDbCommand
        Dim NumeroSelezioneInizio As Long
        Dim NumeroSelezioneLunghezza As Long

        NumeroSelezioneInizio = Campo6.SelectionStart
        NumeroSelezioneLunghezza = Campo6.SelectionLength

        Campo6.Items.Clear()

        Campo6.SelectionStart = NumeroSelezioneInizio
        Campo6.SelectionLength = NumeroSelezioneLunghezza

        g_Comando = " select Top 99 Campo6 from TabellaAnagrafiche where Campo6 >= ? group by Campo6 ORDER by Campo6 "
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@Valore", Campo6.Text & " ")
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Lettore.HasRows Then
            Do While Lettore.Read
                If Lettore("Campo6") <> "" Then
                    Campo6.Items.Add(Lettore("Campo6"))
                End If
            Loop
        End If
        Lettore.Close()
    End Sub

    ''' <summary>
    ''' Same suggestion rebuild as Campo5_GotFocus, applied to Campo7 and its column.
    ''' </summary>
    Private Sub Campo7_GotFocus(sender As Object, e As EventArgs) Handles Campo7.GotFocus
        Dim Comando As New OleDb.OleDbCommand
        Dim NumeroSelezioneInizio As Long
        Dim NumeroSelezioneLunghezza As Long

        NumeroSelezioneInizio = Campo7.SelectionStart
        NumeroSelezioneLunghezza = Campo7.SelectionLength

        Campo7.Items.Clear()

        Campo7.SelectionStart = NumeroSelezioneInizio
        Campo7.SelectionLength = NumeroSelezioneLunghezza

        g_Comando = " select Top 99 Campo7 from TabellaAnagrafiche where Campo7 >= ? group by Campo7 ORDER by Campo7 "
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@Valore", Campo7.Text & " ")
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Lettore.HasRows Then
            Do While Lettore.Read
                If Lettore("Campo7") <> "" Then
                    Campo7.Items.Add(Lettore("Campo7"))
                End If
            Loop
        End If
        Lettore.Close()
    End Sub

    ''' <summary>
    ''' Same suggestion rebuild as Campo5_GotFocus, applied to Campo8 and its column.
    ''' </summary>
    Private Sub Campo8_GotFocus(sender As Object, e As EventArgs) Handles Campo8.GotFocus
        Dim Comando As New OleDb.OleDbCommand
        Dim NumeroSelezioneInizio As Long
        Dim NumeroSelezioneLunghezza As Long

        NumeroSelezioneInizio = Campo8.SelectionStart
        NumeroSelezioneLunghezza = Campo8.SelectionLength

        Campo8.Items.Clear()

        Campo8.SelectionStart = NumeroSelezioneInizio
        Campo8.SelectionLength = NumeroSelezioneLunghezza

        g_Comando = " select Top 99 Campo8 from TabellaAnagrafiche where Campo8 >= ? group by Campo8 ORDER by Campo8 "
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@Valore", Campo8.Text & " ")
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Lettore.HasRows Then
            Do While Lettore.Read
                If Lettore("Campo8") <> "" Then
                    Campo8.Items.Add(Lettore("Campo8"))
                End If
            Loop
        End If
        Lettore.Close()
    End Sub

    ''' <summary>
    ''' Same suggestion rebuild as Campo5_GotFocus, applied to Campo9 and its column.
    ''' </summary>
    Private Sub Campo9_GotFocus(sender As Object, e As EventArgs) Handles Campo9.GotFocus
        Dim Comando As New OleDb.OleDbCommand
        Dim NumeroSelezioneInizio As Long
        Dim NumeroSelezioneLunghezza As Long

        NumeroSelezioneInizio = Campo9.SelectionStart
        NumeroSelezioneLunghezza = Campo9.SelectionLength

        Campo9.Items.Clear()

        Campo9.SelectionStart = NumeroSelezioneInizio
        Campo9.SelectionLength = NumeroSelezioneLunghezza

        g_Comando = " select Top 99 Campo9 from TabellaAnagrafiche where Campo9 >= ? group by Campo9 ORDER by Campo9 "
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@Valore", Campo9.Text & " ")
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Lettore.HasRows Then
            Do While Lettore.Read
                If Lettore("Campo9") <> "" Then
                    Campo9.Items.Add(Lettore("Campo9"))
                End If
            Loop
        End If
        Lettore.Close()
    End Sub
#End Region

#Region "Routine richiamate alla modifica del contenuto di una o più caselle"
    ''' <summary>
    ''' Switches the form between create mode and edit mode whenever the record index changes. On
    ''' Error Resume Next makes a failing statement skip to the next one, so one bad control setting
    ''' does not stop the rest of the mode switch.
    ''' </summary>
    Private Sub Indice_TextChanged(sender As Object, e As EventArgs) Handles Indice.TextChanged
        On Error Resume Next
        ' Val returns 0 for empty or non-numeric text, so a blank index counts as a new record. In
        ' that case delete, copy, print and attachments stay off, because they all need a stored
        ' record.
        If Val(Indice.Text) = 0 Then
            Salva.Text = "Crea"
            Cancella.Enabled = False
            CopiaAnagrafica.Visible = False
            StampaSituazioneCreditiDebiti.Enabled = False
            Stampa.Enabled = False
            PercorsoAllegatiDocumento = ""
            Allegati.Enabled = False
            Codice.Enabled = True
        Else
            Salva.Text = "Salva"
            Cancella.Enabled = True
            CopiaAnagrafica.Visible = True
            ' The credit/debit report is always enabled for the "Amministratore" user. For any
            ' other user it follows g_PermessiScadenzario.
            If g_Utente <> "Amministratore" Then
                If g_PermessiScadenzario = False Then
                    StampaSituazioneCreditiDebiti.Enabled = False
                Else
                    StampaSituazioneCreditiDebiti.Enabled = True
                End If
            Else
                StampaSituazioneCreditiDebiti.Enabled = True
            End If
            Stampa.Enabled = True
            ' Each stored record gets its own attachment folder named by its index, so index "42"
            ' gives PercorsoAllegati\Anagrafiche\42.
            PercorsoAllegatiDocumento = PercorsoAllegati & "\Anagrafiche\" & Val(Indice.Text)
            Allegati.Enabled = True
            ' The code is locked once the record exists, and it is only editable while creating
            ' one.
            Codice.Enabled = False
        End If
        ' The button that inserts this entry into a document appears only when the form was opened
        ' from a document and the record is already stored.
        If g_AnagraficaRichiamataDaDocumento = True And Val(Indice.Text) <> 0 Then
            InserisciAnagraficaInDocumento.Visible = 1
        Else
            InserisciAnagraficaInDocumento.Visible = 0
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Besides marking the form modified, this enforces rules on the code value. The special code
    ''' "CLIGEN" disables save, delete, copy and the credit/debit report, so that entry cannot be
    ''' changed or removed from here.
    ''' </summary>
    Private Sub Codice_TextChanged(sender As Object, e As EventArgs) Handles Codice.TextChanged
        Modificato = True
        If Codice.Text = "CLIGEN" Then
            Salva.Enabled = 0
            Cancella.Enabled = 0
            CopiaAnagrafica.Visible = 0
            StampaSituazioneCreditiDebiti.Enabled = 0
        Else
            Salva.Enabled = 1
            ' Delete and copy need a stored record, so a new record keeps them off even with a
            ' normal code. For a stored record the report button is left as Indice_TextChanged set
            ' it.
            If Val(Indice.Text) <> 0 Then
                Cancella.Enabled = 1
                CopiaAnagrafica.Visible = 1
            Else
                Cancella.Enabled = 0
                CopiaAnagrafica.Visible = 0
                StampaSituazioneCreditiDebiti.Enabled = 0
            End If
        End If
    End Sub

    Private Sub Attiva_CheckedChanged(sender As Object, e As EventArgs) Handles Attiva.CheckedChanged
        ' Modificato is Boolean, so assigning 1 stores True. The label text and colour show the
        ' active state next to the check box.
        Modificato = 1
        If Attiva.Checked = True Then
            Attiva.ForeColor = Color.Green
            Attiva.Text = "Anagrafica Attiva"
        Else
            Attiva.ForeColor = Color.Maroon
            Attiva.Text = "Anagrafica non Attiva"
        End If
    End Sub

    ''' <summary>
    ''' This handler and the ones that follow up to Campo9_TextChanged only raise the
    ''' unsaved-changes flag when their control changes.
    ''' </summary>
    Private Sub Maschio_CheckedChanged(sender As Object, e As EventArgs) Handles Maschio.CheckedChanged
        Modificato = 1
    End Sub

    Private Sub Femmina_CheckedChanged(sender As Object, e As EventArgs) Handles Femmina.CheckedChanged
        Modificato = 1
    End Sub

    Private Sub Cognome_TextChanged(sender As Object, e As EventArgs) Handles Cognome.TextChanged
        Modificato = 1
    End Sub

    Private Sub Nome_TextChanged(sender As Object, e As EventArgs) Handles Nome.TextChanged
        Modificato = 1
    End Sub

    Private Sub Indirizzo_TextChanged(sender As Object, e As EventArgs) Handles Indirizzo.TextChanged
        Modificato = 1
    End Sub

    Private Sub Cap_TextChanged(sender As Object, e As EventArgs) Handles Cap.TextChanged
        Modificato = 1
    End Sub

    Private Sub Comune_TextChanged(sender As Object, e As EventArgs) Handles Comune.TextChanged
        Modificato = 1
    End Sub

    Private Sub Provincia_TextChanged(sender As Object, e As EventArgs) Handles Provincia.TextChanged
        Modificato = 1
    End Sub

    Private Sub Stato_TextChanged(sender As Object, e As EventArgs) Handles Stato.TextChanged
        Modificato = 1
    End Sub

    Private Sub DataNascita_TextChanged(sender As Object, e As EventArgs) Handles DataNascita.TextChanged
        Modificato = 1
    End Sub

    Private Sub LuogoNascita_TextChanged(sender As Object, e As EventArgs) Handles LuogoNascita.TextChanged
        Modificato = 1
    End Sub

    Private Sub StatoNascita_TextChanged(sender As Object, e As EventArgs) Handles StatoNascita.TextChanged
        Modificato = 1
    End Sub

    Private Sub Note_TextChanged(sender As Object, e As EventArgs) Handles Note.TextChanged
        Modificato = 1
    End Sub

    Private Sub RiferimentoPersona_TextChanged(sender As Object, e As EventArgs) Handles RiferimentoPersona.TextChanged
        Modificato = 1
    End Sub

    Private Sub TelefonoCasa_TextChanged(sender As Object, e As EventArgs) Handles TelefonoCasa.TextChanged
        Modificato = 1
    End Sub

    Private Sub TelefonoUfficio_TextChanged(sender As Object, e As EventArgs) Handles TelefonoUfficio.TextChanged
        Modificato = 1
    End Sub

    Private Sub CellularePrivato_TextChanged(sender As Object, e As EventArgs) Handles CellularePrivato.TextChanged
        Modificato = 1
    End Sub

    Private Sub CellulareUfficio_TextChanged(sender As Object, e As EventArgs) Handles CellulareUfficio.TextChanged
        Modificato = 1
    End Sub

    Private Sub Fax_TextChanged(sender As Object, e As EventArgs) Handles Fax.TextChanged
        Modificato = 1
    End Sub

    Private Sub Email1_TextChanged(sender As Object, e As EventArgs) Handles Email1.TextChanged
        Modificato = 1
    End Sub

    Private Sub Email2_TextChanged(sender As Object, e As EventArgs) Handles Email2.TextChanged
        Modificato = 1
    End Sub

    Private Sub SitoWeb1_TextChanged(sender As Object, e As EventArgs) Handles SitoWeb1.TextChanged
        Modificato = 1
    End Sub

    Private Sub SitoWeb2_TextChanged(sender As Object, e As EventArgs) Handles SitoWeb2.TextChanged
        Modificato = 1
    End Sub

    Private Sub Campo1_TextChanged(sender As Object, e As EventArgs) Handles Campo1.TextChanged
        Modificato = 1
    End Sub

    Private Sub Campo2_TextChanged(sender As Object, e As EventArgs) Handles Campo2.TextChanged
        Modificato = 1
    End Sub

    Private Sub Campo3_TextChanged(sender As Object, e As EventArgs) Handles Campo3.TextChanged
        Modificato = 1
    End Sub

    Private Sub Campo4_TextChanged(sender As Object, e As EventArgs) Handles Campo4.TextChanged
        Modificato = 1
    End Sub

    Private Sub Campo5_TextChanged(sender As Object, e As EventArgs) Handles Campo5.TextChanged
        Modificato = 1
    End Sub

    Private Sub Campo6_TextChanged(sender As Object, e As EventArgs) Handles Campo6.TextChanged
        Modificato = 1
    End Sub

    Private Sub Campo7_TextChanged(sender As Object, e As EventArgs) Handles Campo7.TextChanged
        Modificato = 1
    End Sub

    Private Sub Campo8_TextChanged(sender As Object, e As EventArgs) Handles Campo8.TextChanged
        Modificato = 1
    End Sub

    Private Sub Campo9_TextChanged(sender As Object, e As EventArgs) Handles Campo9.TextChanged
        Modificato = 1
    End Sub

    ''' <summary>
    ''' On leaving the field, a positive amount is reformatted with g_DecimaliValuta decimals. With
    ''' 2 decimals and comma grouping, "1500" becomes "1,500.00". Zero, negative or unparsable input
    ''' clears the box.
    ''' </summary>
    Private Sub ImportoFido_LostFocus(sender As Object, e As EventArgs) Handles ImportoFido.LostFocus
        If ConvertiInNumero(ImportoFido.Text) > 0 Then
            ' Writing Text here fires ImportoFido_TextChanged, so simply leaving the field with a
            ' positive amount also marks the form modified.
            ImportoFido.Text = FormatNumber(ConvertiInNumero(ImportoFido.Text), g_DecimaliValuta)
        Else
            ImportoFido.Text = ""
        End If
    End Sub

    Private Sub ImportoFido_TextChanged(sender As Object, e As EventArgs) Handles ImportoFido.TextChanged
        Modificato = 1
    End Sub

    Private Sub NoteFido_TextChanged(sender As Object, e As EventArgs) Handles NoteFido.TextChanged
        Modificato = 1
    End Sub

    Private Sub MessaggioSuperamentoFido_TextChanged(sender As Object, e As EventArgs)
        Modificato = 1
    End Sub
#End Region

#Region "Routine richiamate al click dei pulsanti del mouse"
    ''' <summary>
    ''' Keeps the two gender boxes mutually exclusive: ticking one with the mouse unticks the other.
    ''' Because this runs on MouseUp, only mouse clicks enforce it.
    ''' </summary>
    Private Sub Maschio_MouseUp(sender As Object, e As MouseEventArgs) Handles Maschio.MouseUp
        If Maschio.Checked = True Then
            Femmina.Checked = 0
        End If
    End Sub

    Private Sub Femmina_MouseUp(sender As Object, e As MouseEventArgs) Handles Femmina.MouseUp
        If Femmina.Checked = True Then
            Maschio.Checked = 0
        End If
    End Sub
#End Region

#Region "Routine richiamate alla digitazione di un carattere sulla tastiera"
    ''' <summary>
    ''' Enter moves focus to the next field, giving the chain Campo1 through Campo9 and then Note.
    ''' Setting Handled to True for Return stops the Enter character from being processed further by
    ''' the box.
    ''' </summary>
    Private Sub Campo1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo1.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Campo2.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Campo2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo2.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Campo3.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Campo3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo3.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Campo4.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Campo4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo4.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Campo5.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Campo5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo5.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Campo6.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Campo6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo6.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Campo7.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Campo7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo7.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Campo8.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Campo8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo8.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Campo9.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Campo9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo9.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Note.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub
#End Region

#Region "Routine richiamate al cambio di Stato di un controllo"
    ''' <summary>
    ''' Saves the auto-code preference and, for a new record only, fills in or clears the code to
    ''' match it. The previous Modificato value is captured first so it can be restored after
    ''' Codice.Text is written.
    ''' </summary>
    Private Sub ProponiCodiceAutomaticamente_MouseUp(sender As Object, e As MouseEventArgs) Handles ProponiCodiceAutomaticamente.MouseUp
        Dim ModificatoPrecedente As Boolean = Modificato
        ' The check state is persisted through ScriviVarInteger under a form-specific key, so the
        ' choice survives restarts.
        ScriviVarInteger("F_SchedaAnagrafica_ProponiCodiceAutomaticamente", ConvertiTrueFalse(ProponiCodiceAutomaticamente.Checked))

        ' A code is proposed only when the box is ticked, the code is empty, and the record is
        ' new, so an existing code is never replaced. Focus then jumps to RagioneSociale because
        ' the code is already filled.
        If ProponiCodiceAutomaticamente.Checked = True And Codice.Text = "" And Val(Indice.Text) = 0 Then
            Codice.Text = CalcolaCodiceAnagrafica()
            RagioneSociale.Focus()
        End If
        ' When the option is switched off on a new record, the proposed code is removed and focus
        ' returns to Codice for manual entry.
        If ProponiCodiceAutomaticamente.Checked = False And Codice.Text <> "" And Val(Indice.Text) = 0 Then
            Codice.Text = ""
            Codice.Focus()
        End If

        ' Writing Codice.Text above sets Modificato through Codice_TextChanged. The restore must
        ' come after it so that proposing or clearing a code does not count as an unsaved edit.
        Modificato = ModificatoPrecedente
        ' The global copy lets other code read the current preference without going back to the
        ' stored setting.
        g_ProponiCodiceAnagraficaAutomaticamente = ProponiCodiceAutomaticamente.Checked
        If g_DisabilitaLogOperazioni = False Then
            If ProponiCodiceAutomaticamente.Checked = True Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Proponi codice anagrafica automaticamente: Attivo", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Proponi codice anagrafica automaticamente: Disattivo", False)
            End If
        End If
    End Sub
#End Region

#Region "Gestione codici e dati banche associate"
    ''' <summary>
    ''' Fills the bank-code combo with the codes of active banks (attiva = 1), in sorted order and
    ''' without duplicates. A leading blank item lets the user choose no bank. The combo text is
    ''' cleared before the query runs, so the parameter is a single space and the lower bound takes
    ''' in any code that sorts at or after a space.
    ''' </summary>
    Public Sub CaricaCodiciBanche()
        Dim Comando As New OleDb.OleDbCommand

        CodiceBancaAssociata.Text = ""
        CodiceBancaAssociata.Items.Clear()

        CodiceBancaAssociata.Items.Add("")

        g_Comando = " select Codice from TabellaBanche where Codice >= ? and attiva = 1  group by Codice ORDER by Codice "
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@Valore", CodiceBancaAssociata.Text & " ")
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Lettore.HasRows Then
            Do While Lettore.Read
                If Lettore("Codice") <> "" Then
                    CodiceBancaAssociata.Items.Add(Lettore("Codice"))
                End If
            Loop
        End If
        Lettore.Close()
    End Sub

    ''' <summary>
    ''' Loads the details of the bank whose code is in the combo text into the read-only bank
    ''' fields, using only the first matching row. If no bank has that code, every field is cleared,
    ''' including the code itself.
    ''' </summary>
    Public Sub CaricaDatiBancaDaCodice()
        Dim Comando As New OleDb.OleDbCommand

        g_Comando = "Select * from TabellaBanche where codice = ? "
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@Codice", CodiceBancaAssociata.Text)
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDb.OleDbDataReader = Comando.ExecuteReader()
        If Lettore.HasRows Then
            Lettore.Read()
            ' The code is written back from the stored row, so the combo shows the value exactly
            ' as it is stored.
            CodiceBancaAssociata.Text = Lettore("Codice")
            BancaAssociata.Text = Lettore("Banca")
            AgenziaAssociata.Text = Lettore("Agenzia")
            IbanAssociata.Text = Lettore("Iban")
            BicAssociata.Text = Lettore("Bic")
        Else
            CodiceBancaAssociata.Text = ""
            BancaAssociata.Text = ""
            AgenziaAssociata.Text = ""
            IbanAssociata.Text = ""
            BicAssociata.Text = ""
        End If
        Lettore.Close()
    End Sub

    ''' <summary>
    ''' Picking a bank loads its details, then sets the info icon. A bank with an IBAN gets the blue
    ''' icon and a hand cursor, and one without gets the grey icon and the default cursor. The form
    ''' is marked modified because the associated bank is part of the record.
    ''' </summary>
    Private Sub CodiceBancaAssociata_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CodiceBancaAssociata.SelectedIndexChanged
        CaricaDatiBancaDaCodice()

        If IbanAssociata.Text <> "" Then
            InfoBancaAssociata.Image = ImmagineInfoBlu.Image
            InfoBancaAssociata.Cursor = Cursors.Hand
        Else
            InfoBancaAssociata.Image = ImmagineInfoGrigia.Image
            InfoBancaAssociata.Cursor = Cursors.Default
        End If
        Modificato = True
    End Sub

    Private Sub CodiceBanca_TextChanged(sender As Object, e As EventArgs)
        Modificato = True
    End Sub

    ''' <summary>
    ''' Enter chains focus Banca → Agenzia → Iban → Bic → NoteBanca → CodiceBancaAssociata, and the
    ''' Return character is swallowed each time.
    ''' </summary>
    Private Sub Banca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Banca.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Agenzia.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Banca_TextChanged(sender As Object, e As EventArgs) Handles Banca.TextChanged
        Modificato = True
    End Sub

    Private Sub Agenzia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Agenzia.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Iban.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub NoteBanca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NoteBanca.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then CodiceBancaAssociata.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Agenzia_TextChanged(sender As Object, e As EventArgs) Handles Agenzia.TextChanged
        Modificato = True
    End Sub

    Private Sub Iban_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Iban.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then Bic.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Iban_TextChanged(sender As Object, e As EventArgs) Handles Iban.TextChanged
        Modificato = True
    End Sub

    Private Sub Bic_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Bic.KeyPress
        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        If keyascii = 13 Then NoteBanca.Focus()
        e.Handled = (System.Convert.ToInt32(e.KeyChar) = CInt(Keys.Return))
    End Sub

    Private Sub Bic_TextChanged(sender As Object, e As EventArgs) Handles Bic.TextChanged
        Modificato = True
    End Sub

    Private Sub Sia_TextChanged(sender As Object, e As EventArgs)
        Modificato = True
    End Sub

    Private Sub CodiceBancaAssociata_TextChanged(sender As Object, e As EventArgs) Handles CodiceBancaAssociata.TextChanged
        Modificato = True
    End Sub
#End Region

#Region "Gestione Iban"
    ''' <summary>
    ''' Colours the IBAN box while typing. Only text of exactly 27 characters is checked with
    ''' CheckIban.ValidateIBAN: red means that check failed, and WhiteSmoke means it passed. Any
    ''' other non-empty length is WhiteSmoke without a check, and an empty box is White.
    ''' </summary>
    Private Sub Iban_KeyUp(sender As Object, e As KeyEventArgs) Handles Iban.KeyUp
        If Len(Iban.Text) = 27 Then
            If CheckIban.ValidateIBAN(Iban.Text) = False Then
                Iban.BackColor = System.Drawing.Color.Red
            Else
                Iban.BackColor = System.Drawing.Color.WhiteSmoke
            End If
        Else
            If Iban.Text = "" Then
                Iban.BackColor = System.Drawing.Color.White
            Else
                Iban.BackColor = System.Drawing.Color.WhiteSmoke
            End If
        End If
    End Sub

    ''' <summary>
    ''' White while editing, and Iban_KeyUp and Iban_LostFocus replace it with the validation
    ''' colour.
    ''' </summary>
    Private Sub Iban_GotFocus(sender As Object, e As EventArgs) Handles Iban.GotFocus
        Iban.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Repeats the Iban_KeyUp colouring when focus leaves, so pasted or unvalidated text still gets
    ''' a verdict.
    ''' </summary>
    Private Sub Iban_LostFocus(sender As Object, e As EventArgs) Handles Iban.LostFocus
        If Len(Iban.Text) = 27 Then
            If CheckIban.ValidateIBAN(Iban.Text) = False Then
                Iban.BackColor = System.Drawing.Color.Red
            Else
                Iban.BackColor = System.Drawing.Color.WhiteSmoke
            End If
        Else
            If Iban.Text = "" Then
                Iban.BackColor = System.Drawing.Color.White
            Else
                Iban.BackColor = System.Drawing.Color.WhiteSmoke
            End If
        End If
    End Sub
#End Region

#Region "Gestione griglia tipologie anagrafiche"
    ''' <summary>
    ''' Rebuilds the type grid from scratch: a text column, a check column, and four fixed rows for
    ''' Cliente, Fornitore, Vettore and Dipendente, with Cliente ticked by default. The data source
    ''' and columns are cleared first so repeated calls do not pile up columns.
    ''' </summary>
    Public Sub CaricaGrigliaTipologieAnagrafiche()
        GrigliaTipologiaAnagrafica.DataSource = Nothing
        GrigliaTipologiaAnagrafica.RowCount = 1
        GrigliaTipologiaAnagrafica.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaTipologiaAnagrafica.ColumnCount = 0
        GrigliaTipologiaAnagrafica.Refresh()
        Dim NuovaColonnaTesto As New DataGridViewTextBoxColumn
        NuovaColonnaTesto.HeaderText = "Tipologia"
        NuovaColonnaTesto.Width = 188
        NuovaColonnaTesto.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Dim NuovaColonnaCasella As New DataGridViewCheckBoxColumn
        NuovaColonnaCasella.HeaderText = ""
        NuovaColonnaCasella.DefaultCellStyle.BackColor = Color.LightYellow
        NuovaColonnaCasella.Width = 30
        GrigliaTipologiaAnagrafica.Columns.Insert(0, NuovaColonnaTesto)
        GrigliaTipologiaAnagrafica.Columns.Insert(1, NuovaColonnaCasella)
        ' The row order set here is what ties a row index to a type: row 0 is Cliente, row 3 is
        ' Dipendente.
        GrigliaTipologiaAnagrafica.Rows.Add(4)
        GrigliaTipologiaAnagrafica.Rows(0).Cells(0).Value = "Cliente"
        GrigliaTipologiaAnagrafica.Rows(1).Cells(0).Value = "Fornitore"
        GrigliaTipologiaAnagrafica.Rows(2).Cells(0).Value = "Vettore"
        GrigliaTipologiaAnagrafica.Rows(3).Cells(0).Value = "Dipendente"
        GrigliaTipologiaAnagrafica.Rows(0).Cells(1).Value = True
        ' Sorting is disabled on both columns so the rows keep the order built above.
        GrigliaTipologiaAnagrafica.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaTipologiaAnagrafica.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaTipologiaAnagrafica.ClearSelection()
    End Sub

    ''' <summary>
    ''' A click on any cell of a row toggles that row's check box, whatever the column. Clicks
    ''' outside cells are ignored, and On Error Resume Next skips the toggle if there is no current
    ''' row.
    ''' </summary>
    Private Sub GrigliaTipologiaAnagrafica_MouseUp(sender As Object, e As MouseEventArgs) Handles GrigliaTipologiaAnagrafica.MouseUp
        On Error Resume Next
        If GrigliaTipologiaAnagrafica.HitTest(e.X, e.Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub
        ' A cell never ticked holds Nothing, which VB compares as not equal to True. A first click
        ' therefore takes the Else branch and ticks it.
        If GrigliaTipologiaAnagrafica.Rows(GrigliaTipologiaAnagrafica.CurrentRow.Index).Cells(1).Value = True Then
            GrigliaTipologiaAnagrafica.Rows(GrigliaTipologiaAnagrafica.CurrentRow.Index).Cells(1).Value = False
        Else
            GrigliaTipologiaAnagrafica.Rows(GrigliaTipologiaAnagrafica.CurrentRow.Index).Cells(1).Value = True
        End If
        ' Clearing the selection keeps the grid from highlighting the clicked row, so only the
        ' check state shows.
        GrigliaTipologiaAnagrafica.ClearSelection()
        Modificato = True
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns True when at least one type row is ticked, and False when all are unticked or hold
    ''' Nothing. Every row is scanned, and the result only turns True.
    ''' </summary>
    Public Function TipologiaSelezionata() As Boolean
        Dim Riga As Integer
        Dim Selezionata As Boolean

        Selezionata = False
        For Riga = 0 To GrigliaTipologiaAnagrafica.RowCount - 1
            If GrigliaTipologiaAnagrafica.Rows(Riga).Cells(1).Value = True Then
                Selezionata = True
            End If
        Next
        Return Selezionata
    End Function
#End Region

#Region "Gestione codici Iva e pagamenti"
    ''' <summary>
    ''' Fills both VAT combos (CodiceIva and IvaSpese) from column 1 of VCodiciIva, starting at
    ''' index 1. A leading blank item lets the user choose no code.
    ''' </summary>
    Public Sub CaricaCodiciIva()
        On Error Resume Next
        CodiceIva.Text = ""
        CodiceIva.Items.Clear()
        CodiceIva.Text = ""
        IvaSpese.Text = ""
        IvaSpese.Items.Clear()
        IvaSpese.Text = ""

        CodiceIva.Items.Add("")
        IvaSpese.Items.Add("")

        ' Reading stops at the first empty entry, or after 50, so the in-memory table is expected
        ' to be filled without gaps. Entries after a gap are never listed.
        For i = 1 To 50
            If VCodiciIva(i, 1) <> "" Then
                CodiceIva.Items.Add(VCodiciIva(i, 1))
                IvaSpese.Items.Add(VCodiciIva(i, 1))
            Else
                Exit For
            End If
        Next
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills the payment combo from VPagamenti and clears the linked payment code. A leading blank
    ''' item lets the user choose no payment.
    ''' </summary>
    Public Sub CaricaPagamenti()
        On Error Resume Next
        Pagamento.Text = ""
        Pagamento.Items.Clear()
        CodicePagamento.Text = ""

        Pagamento.Items.Add("")

        For i = 1 To 100
            ' Column 1 marks whether an entry exists, while column 3 is the text shown in the
            ' list. Loading stops at the first entry with an empty column 1, or after 100.
            If VPagamenti(i, 1) <> "" Then
                Pagamento.Items.Add(VPagamenti(i, 3))
            Else
                Exit For
            End If
        Next
        On Error GoTo 0
    End Sub
#End Region

End Class
