' Two click handlers on the first-run form. The first is built to read every row with Indice > 0
' from TabellaArticoli and then TabellaAnagrafiche. It passes each text column through
' PulisciStringaDaCaratteriSpeciali and then ConvertiInStringa, and writes the row back with its
' own UPDATE. Both passes share the global ConnessioneDB connection and the global g_Comando
' string, which is rebuilt for every SELECT and every UPDATE. Articles are finished and their
' reader closed before the registry query starts. The second handler brings up the
' payment-reminder form with focus on its Nome field.
Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses two commands on the same ConnessioneDB: MyCommandLettura drives a data reader, and
    ''' MyCommand runs one UPDATE for each row that reader returns while it is still open. There is
    ''' no error handler, so a failing read or update raises out of the click event. Updates that
    ''' already ran stay in the database.
    ''' </summary>
    Private Sub PulisciCaratteriAnagraficheEArticoli_Click(sender As System.Object, e As System.EventArgs) Handles PulisciCaratteriAnagraficheEArticoli.Click
        Dim MyCommandLettura As New OleDb.OleDbCommand
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyReaderArticoli As OleDb.OleDbDataReader
        Dim MyReaderAnagrafiche As OleDb.OleDbDataReader

        If (1 = 1) Then Exit Sub

        ' Rows with Indice zero or below are never read, so they are never rewritten. Only the two
        ' description columns are selected, and those are the only article columns the UPDATE
        ' below changes.
        g_Comando = "Select Indice, Descrizione, Descrizione255 FROM TabellaArticoli where indice > 0 "
        MyCommandLettura.CommandText = g_Comando
        MyCommandLettura.Connection = ConnessioneDB
        MyReaderArticoli = MyCommandLettura.ExecuteReader

        ' On an empty result the loop is skipped. The reader is still closed below, so the
        ' registry pass runs normally.
        If MyReaderArticoli.HasRows Then
            Do While MyReaderArticoli.Read()
                g_Comando = "UPDATE TabellaArticoli SET "
                ' Each value goes through the same chain: the raw column object, then
                ' PulisciStringaDaCaratteriSpeciali, then ConvertiInStringa. The result is placed
                ' between single quotes in the SQL text.
                g_Comando = g_Comando & "Descrizione = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderArticoli.Item("Descrizione"))) & "', "
                g_Comando = g_Comando & "Descrizione255 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderArticoli.Item("Descrizione255"))) & "' "
                ' Val turns the key read from the current row into a number, so a row whose Indice
                ' is 42 gives "WHERE Indice = 42 ". Each UPDATE therefore targets only rows
                ' carrying the Indice of the row it was built from.
                g_Comando = g_Comando & "WHERE Indice = " & Val(MyReaderArticoli.Item("Indice")) & " "

                ' The same MyCommand object is reused on every iteration, and its text and
                ' connection are set again each time before execution.
                MyCommand.CommandText = g_Comando
                MyCommand.Connection = ConnessioneDB
                MyCommand.ExecuteNonQuery()
                MyCommand.Dispose()
            Loop
        End If
        ' The article reader is closed before MyCommandLettura is pointed at the registry query,
        ' so the article pass is fully finished first.
        MyReaderArticoli.Close()

        ' Every column named in the UPDATE below is read by name from this SELECT *. If a name is
        ' absent from TabellaAnagrafiche, Item throws IndexOutOfRangeException and the handler
        ' stops at the first row.
        g_Comando = "Select * FROM TabellaAnagrafiche where indice > 0 "
        MyCommandLettura.CommandText = g_Comando
        MyCommandLettura.Connection = ConnessioneDB
        MyReaderAnagrafiche = MyCommandLettura.ExecuteReader

        If MyReaderAnagrafiche.HasRows Then
            Do While MyReaderAnagrafiche.Read()
                ' One UPDATE statement covers all listed registry columns for the current row. Any
                ' column not listed here keeps its stored value.
                g_Comando = "UPDATE TabellaAnagrafiche SET "
                g_Comando = g_Comando & "RagioneSociale = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("RagioneSociale"))) & "', "
                g_Comando = g_Comando & "Indirizzo = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Indirizzo"))) & "', "
                g_Comando = g_Comando & "Cap = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Cap"))) & "', "
                g_Comando = g_Comando & "Comune = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Comune"))) & "', "
                g_Comando = g_Comando & "Provincia = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Provincia"))) & "', "
                g_Comando = g_Comando & "PartitaIva = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("PartitaIva"))) & "', "
                g_Comando = g_Comando & "CodiceFiscale = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("CodiceFiscale"))) & "', "
                g_Comando = g_Comando & "NumeroIscrizioneAlbo = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("NumeroIscrizioneAlbo"))) & "', "
                g_Comando = g_Comando & "NumeroRea = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("NumeroRea"))) & "', "
                g_Comando = g_Comando & "Stato = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Stato"))) & "', "
                g_Comando = g_Comando & "LuogoNascita = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("LuogoNascita"))) & "', "
                g_Comando = g_Comando & "StatoNascita = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("StatoNascita"))) & "', "
                g_Comando = g_Comando & "RiferimentoPersona = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("RiferimentoPersona"))) & "', "
                g_Comando = g_Comando & "TelefonoCasa = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("TelefonoCasa"))) & "', "
                g_Comando = g_Comando & "TelefonoUfficio = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("TelefonoUfficio"))) & "', "
                g_Comando = g_Comando & "CellularePrivato = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("CellularePrivato"))) & "', "
                g_Comando = g_Comando & "CellulareUfficio = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("CellulareUfficio"))) & "', "
                g_Comando = g_Comando & "Fax = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Fax"))) & "', "
                g_Comando = g_Comando & "Email1 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Email1"))) & "', "
                g_Comando = g_Comando & "Email2 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Email2"))) & "', "
                g_Comando = g_Comando & "SitoWeb1 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("SitoWeb1"))) & "', "
                g_Comando = g_Comando & "SitoWeb2 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("SitoWeb2"))) & "', "
                ' The brackets make the SQL parser read Note as a column identifier. The reader
                ' lookup uses the plain name.
                g_Comando = g_Comando & "[Note] = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Note"))) & "', "
                g_Comando = g_Comando & "Campo1 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Campo1"))) & "', "
                g_Comando = g_Comando & "Campo2 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Campo2"))) & "', "
                g_Comando = g_Comando & "Campo3 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Campo3"))) & "', "
                g_Comando = g_Comando & "Campo4 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Campo4"))) & "', "
                g_Comando = g_Comando & "Campo5 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Campo5"))) & "', "
                g_Comando = g_Comando & "Campo6 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Campo6"))) & "', "
                g_Comando = g_Comando & "Campo7 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Campo7"))) & "', "
                g_Comando = g_Comando & "Campo8 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Campo8"))) & "', "
                g_Comando = g_Comando & "Campo9 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Campo9"))) & "', "
                g_Comando = g_Comando & "Banca = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Banca"))) & "', "
                ' From this column on, the value is converted with ToString before cleaning. A
                ' DBNull field therefore enters as an empty string, while the columns above pass
                ' the raw field object to PulisciStringaDaCaratteriSpeciali.
                g_Comando = g_Comando & "Agenzia = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Agenzia").ToString())) & "', "
                g_Comando = g_Comando & "Iban = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Iban").ToString())) & "', "
                g_Comando = g_Comando & "Bic = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Bic").ToString())) & "', "
                g_Comando = g_Comando & "NoteBanca = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("NoteBanca").ToString())) & "', "
                g_Comando = g_Comando & "CodiceBancaAssociata = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("CodiceBancaAssociata").ToString())) & "', "
                g_Comando = g_Comando & "CodicePagamento = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("CodicePagamento").ToString())) & "', "
                g_Comando = g_Comando & "Pagamento = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Pagamento").ToString())) & "', "
                g_Comando = g_Comando & "Listino = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Listino").ToString())) & "', "
                g_Comando = g_Comando & "CodiceIva = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("CodiceIva").ToString())) & "', "
                g_Comando = g_Comando & "CodiceAgente = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("CodiceAgente").ToString())) & "', "
                g_Comando = g_Comando & "Agente = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("Agente").ToString())) & "', "
                g_Comando = g_Comando & "NoteFido = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("NoteFido").ToString())) & "', "
                g_Comando = g_Comando & "CodiceUfficio = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("CodiceUfficio").ToString())) & "', "
                g_Comando = g_Comando & "PEC = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("PEC").ToString())) & "',"
                g_Comando = g_Comando & "IndirizzoStabileOrganizzazione = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("IndirizzoStabileOrganizzazione").ToString())) & "', "
                g_Comando = g_Comando & "CapStabileOrganizzazione = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("CapStabileOrganizzazione").ToString())) & "', "
                g_Comando = g_Comando & "ComuneStabileOrganizzazione = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("ComuneStabileOrganizzazione").ToString())) & "', "
                ' This is the last SET item, so it carries no trailing comma. The WHERE clause is
                ' appended directly after it.
                g_Comando = g_Comando & "NazioneStabileOrganizzazione = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(MyReaderAnagrafiche.Item("NazioneStabileOrganizzazione").ToString())) & "'"

                ' The key is taken from the row the values were read from. Each registry row is
                ' therefore rewritten with its own cleaned data.
                g_Comando = g_Comando & "WHERE Indice = " & Val(MyReaderAnagrafiche.Item("Indice")) & " "

                MyCommand.CommandText = g_Comando
                MyCommand.Connection = ConnessioneDB
                MyCommand.ExecuteNonQuery()
                MyCommand.Dispose()
            Loop
        End If
        MyReaderAnagrafiche.Close()

        ' This message appears only when both passes have completed without an exception.
        MsgBox("Procedura terminata!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Shows the payment-reminder form, brings it back to normal size and puts the cursor in its
    ''' Nome field.
    ''' </summary>
    Private Sub SollecitiPagamenti_Click(sender As System.Object, e As System.EventArgs) Handles SollecitiPagamenti.Click
        ' With Resume Next, a failure in any of the three statements below is ignored and
        ' execution continues. For example, if Nome cannot take focus, the form is still shown and
        ' restored.
        On Error Resume Next

        F_SollecitiPagamenti.Show()
        ' If the form was left minimized from an earlier opening, this restores it to normal size.
        ' Calling Show on an already visible form does not restore a minimized window.
        F_SollecitiPagamenti.WindowState = FormWindowState.Normal
        F_SollecitiPagamenti.Nome.Focus()

        ' Switches off the Resume Next handling set above before the sub returns.
        On Error GoTo 0
    End Sub

End Class
