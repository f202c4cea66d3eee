' Drives the production sheet form: it restores its saved size, loads warehouses, proposes the
' next sheet number, opens an existing sheet, validates input and resolves number clashes. Indice
' is the shared pivot. An empty or zero value means a new sheet, and any other number selects a
' stored record. Its TextChanged handler switches the controls between create and edit mode
' whenever the value changes. Load clears the fields first and then, if another form passed an
' index through g_IndiceSchedaProduzione, sets Indice and reads that record. Closing saves the
' checkbox setting and the window size, and refreshes the list form only when a change flag is
' set.
Imports System.Data.OleDb

Partial Public Class F_SchedaProduzione
    Inherits System.Windows.Forms.Form

    Private Sub F_SchedaProduzione_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' The window size is restored only when the shared ini file exists; otherwise the designer
        ' size stays.
        If IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            ' "No" applies the stored Width and Height, "Si" maximizes, and any other value of
            ' Full leaves the window unchanged.
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Name, "Full", "", False) = "No" Then
                Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Name, "Width", "", False)
                Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Name, "Height", "", False)
                ' Centres the form with integer division; e.g. a working area 1040 high and a form
                ' 600 high give Top = 520 - 300 = 220.
                Top = My.Computer.Screen.WorkingArea.Height \ 2 - Height \ 2
                Left = My.Computer.Screen.WorkingArea.Width \ 2 - Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Name, "Full", "", False) = "Si" Then
                WindowState = FormWindowState.Maximized
            End If
        End If

    End Sub
    Private Sub Indice_TextChanged(sender As Object, e As EventArgs) Handles Indice.TextChanged
        ' Errors in the control updates are ignored so a failed assignment does not stop the mode
        ' switch.
        On Error Resume Next

        ' Val returns 0 for empty or non-numeric text, so a cleared Indice always means create
        ' mode: the article data is editable, while delete, print, lot, price realignment and
        ' attachments are disabled.
        If Val(Indice.Text) = 0 Then
            SalvaSchedaProduzione.Enabled = True
            SalvaSchedaProduzione.Text = "Crea"
            CancellaSchedaProduzione.Enabled = False
            Stampa.Enabled = False
            InfoProduzione.Visible = False
            GroupBoxDatiArticolo.Enabled = True
            GroupBoxLotto.Enabled = False
            RiallineaPrezzi.Enabled = False
            PercorsoAllegatiDocumento = ""
            Allegati.Enabled = False
        Else
            ' A stored sheet keeps its article locked and enables the actions that need a saved
            ' record.
            SalvaSchedaProduzione.Text = "Salva"
            CancellaSchedaProduzione.Enabled = True
            GroupBoxDatiArticolo.Enabled = False
            Stampa.Enabled = True
            GroupBoxLotto.Enabled = True
            RiallineaPrezzi.Enabled = True
            ' The attachment folder is keyed by the numeric index, e.g. Indice "57" gives
            ' PercorsoAllegati & "\Produzione\57".
            PercorsoAllegatiDocumento = PercorsoAllegati & "\Produzione\" & Val(Indice.Text)
            Allegati.Enabled = True
        End If
        On Error GoTo 0
    End Sub
    Public Sub PulisciCampi()
        ' Clearing Indice fires Indice_TextChanged, which puts the form in create mode and empties
        ' the attachment path before the attachment label is refreshed below.
        Indice.Text = ""
        DataSchedaProduzione.Text = Now.Date
        DataRiferimento.Text = ""
        Annotazioni.Text = ""
        NumeroLotto.Text = ""
        ScadenzaLotto.Text = ""
        IndiceArticoloDaProdurre.Text = ""
        CodiceArticoloDaProdurre.Text = ""
        DescrizioneArticoloDaProdurre.Text = ""
        ' The quantity defaults to 1, shown with g_DecimaliQta decimal places.
        QuantitaArticoloDaProdurre.Text = FormatNumber("1", g_DecimaliQta)
        StatoSchedaProduzione.Text = ""
        InfoProduzione.Text = ""
        AggiornaLabelAllegati()
    End Sub
    Public Function ControllaCampi() As Boolean
        ' The checks run in a fixed order and stop at the first failure, which shows a message and
        ' focuses that field; True is returned only if every check passes.
        Dim Esito As Boolean = True

        If Not IsDateCris(DataSchedaProduzione.Text) Then
            MsgBox("Attenzione la data della scheda di produzione non è corretta!", vbCritical)
            DataSchedaProduzione.Focus()
            Esito = False
        ElseIf Not IsDateCris(DataRiferimento.Text) Then
            MsgBox("Attenzione inserire correttamente la data di produzione!", vbCritical)
            DataRiferimento.Focus()
            Esito = False
        ElseIf Val(NumeroSchedaProduzione.Text) <= 0 Then
            MsgBox("Attenzione il numero della scheda di produzione non è corretto!", vbCritical)
            NumeroSchedaProduzione.Focus()
            Esito = False
        ElseIf CodiceArticoloDaProdurre.Text = "" Then
            MsgBox("Attenzione inserire un codice articolo valido!", vbCritical)
            CodiceArticoloDaProdurre.Focus()
            Esito = False
        ElseIf ConvertiInNumero(QuantitaArticoloDaProdurre.Text) <= 0 Then
            MsgBox("Attenzione inserire la quantità da produrre!", vbCritical)
            QuantitaArticoloDaProdurre.Focus()
            Esito = False
        End If


        Return Esito
    End Function
    Function VerificaModificato() As Boolean
        Dim Esito As Boolean

        ' The return value tells the caller whether it may go on: Yes gives True only if the save
        ' succeeded, No gives True, and Cancel leaves Esito at its default False.
        Select Case MsgBox("Salvare le modifiche apportate?", vbYesNoCancel + vbQuestion)
            Case vbYes
                ' The flag is reset before calling the save handler so a True left over from an
                ' earlier save cannot be read as success.
                RegistrazioneCompletata = False
                SalvaSchedaProduzione_Click("", AcceptButton)
                If RegistrazioneCompletata = True Then
                    Esito = True
                Else
                    Esito = False
                End If
            Case vbNo
                Esito = True
            Case vbCancel
        End Select

        Return Esito
    End Function
    Private Sub F_SchedaProduzione_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Errors are ignored so closing the preview or writing settings cannot block the form from
        ' closing.
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        ' Boolean.GetHashCode yields 1 for True and 0 for False, so the checkbox is stored as an
        ' integer.
        ScriviVarInteger("F_SchedaProduzione_UnaRigaPerUnita", UnaRigaPerUnita.Checked.GetHashCode)
        ' The list form is refreshed only when it is open and this sheet was created, changed,
        ' deleted or produced; the first three flags are then cleared so later closes do not
        ' refresh it again.
        If F_ElencoSchedeProduzione.Visible And (SchedaCancellata Or SchedaCreata Or SchedaModificata Or ProduzioneEffettuata) Then
            F_ElencoSchedeProduzione.AggiornaGriglia()
            g_AggiornaF_ElencoSchedeProduzioneInActivated = True
            SchedaModificata = False
            SchedaCancellata = False
            SchedaCreata = False
        End If

        SalvaDimensioniDelForm(Name, Width, Height, WindowState)
        On Error GoTo 0
    End Sub
    Private Sub F_SchedaProduzione_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If g_IconaFormImposta Then
            Icon = g_IconaForm
        End If
        Text = "Sollerix    -    Scheda Produzione"
        Select Case g_TipoDatabaseUtilizzato
            Case "Access" : Text = Text & "    -    Azienda: """ & IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale" : Text = Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
        End Select

        ' Fields are cleared first, which leaves Indice empty and the form in create mode.
        PulisciCampi()
        ''''''''''''''' imposta la griglia come fosse quella delle note di credito
        GrigliaComponenti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaComponenti.DefaultCellStyle.ForeColor = Color.Black
        ''''''''''''''
        DataSchedaProduzione.Text = Now.Date
        ' The proposed number depends on the year of DataSchedaProduzione, so the date must
        ' already be set.
        ProponiNumeroSchedaProduzione()

        If g_NessunDocumentoConGestioneLotti Then
            GroupBoxLotto.Visible = False
            GroupBoxOpzioni.Visible = False
            ' With lot management unused, the lot and option boxes are hidden and GroupBox6 moves
            ' up; e.g. a form 725 high gives GroupBox6 a height of 348.
            GroupBox6.Location = New Point(4, 334)
            GroupBox6.Height = Height - 725 + 348
        End If

        ' The stored integer becomes the checkbox state, with any non-zero value meaning checked.
        UnaRigaPerUnita.Checked = LeggiVarInteger("F_SchedaProduzione_UnaRigaPerUnita")
        CaricaMagazzini()
        If g_EsistenzaPiuMagazzini Then
            Magazzino.Enabled = True
            LabelMagazzino.BackColor = Color.FromArgb(162, 162, 128)
        Else
            Magazzino.Enabled = False
            LabelMagazzino.BackColor = Color.Silver
        End If
        CodiceMagazzino.Text = g_CodiceMagazzino

        ' Another form passes the sheet to open through this global; it is reset to 0 so the next
        ' opening starts blank.
        If g_IndiceSchedaProduzione <> 0 Then
            PulisciCampi()
            ' Setting Indice switches the controls to edit mode before the record is read.
            Indice.Text = CStr(g_IndiceSchedaProduzione)
            CaricaSchedaProduzione()
            g_IndiceSchedaProduzione = 0
        End If

        AggiornaGrigliaComponenti()

        ' The modified flag is cleared after all assignments made while loading, so the form opens
        ' unmodified.
        Modificato = False
    End Sub

    Public Sub CaricaMagazzini()
        On Error Resume Next


        CodiceMagazzino.Text = ""
        CodiceMagazzino.Items.Clear()
        Magazzino.Text = ""
        Magazzino.Items.Clear()

        If g_EsistenzaPiuMagazzini Then
            ' Warehouse rows 1 to 99 are read until the first empty code; codes and descriptions
            ' are added in parallel, so the same position in both lists refers to the same
            ' warehouse.
            For c = 1 To 99
                If VMagazzini(c, 1) <> "" Then
                    CodiceMagazzino.Items.Add(VMagazzini(c, 1))
                    Magazzino.Items.Add(VMagazzini(c, 2))
                Else
                    Exit For
                End If
            Next
        Else
            ' With a single warehouse, only the default code and description are listed.
            CodiceMagazzino.Items.Add(g_CodiceMagazzino)
            Magazzino.Items.Add(g_DescrizioneMagazzino)
        End If


        CodiceMagazzino.Text = g_CodiceMagazzino
        Magazzino.Text = g_DescrizioneMagazzino
        On Error GoTo 0
    End Sub
    Public Sub ProponiNumeroSchedaProduzione()

        Dim Comando As New OleDbCommand
        Dim Capo As OleDbDataReader
        ' Takes the highest number for the same code in the year of the sheet date and proposes
        ' the next one; e.g. existing numbers 1, 2 and 5 give 6, and no rows give 1.
        g_Comando = " Select NumeroSchedaProduzione FROM TabellaSchedaProduzione WHERE year(datevalue(DataSchedaProduzione)) = " & Year(DateValue(DataSchedaProduzione.Text)) & "  and CodiceSchedaProduzione = '" & ConvertiInStringa(CodiceSchedaProduzione.Text) & "' order by NumeroSchedaProduzione desc"
        ' For the cloud archive, the query is translated before it runs.
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Capo = Comando.ExecuteReader
        If Capo.HasRows Then
            Capo.Read()
            NumeroSchedaProduzione.Text = CStr(Capo("NumeroSchedaProduzione") + 1)
        Else
            NumeroSchedaProduzione.Text = "1"
        End If
        Capo.Close()
    End Sub

    Public Sub CaricaSchedaProduzione()
        Dim Comando As New OleDbCommand
        Dim Capo As OleDbDataReader

        ' The record is selected by the numeric value of Indice; if no row matches, the fields
        ' keep their current values.
        g_Comando = " select * from TabellaSchedaProduzione where indice = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB


        Capo = Comando.ExecuteReader()
        If Capo.HasRows Then
            Capo.Read()

            CodiceSchedaProduzione.Text = Capo("CodiceSchedaProduzione")
            TipoSchedaProduzione.Text = Capo("TipoSchedaProduzione")
            NumeroSchedaProduzione.Text = Capo("NumeroSchedaProduzione")
            DataSchedaProduzione.Text = Capo("DataSchedaProduzione")
            DataRiferimento.Text = Capo("DataRiferimento")
            Annotazioni.Text = Capo("Annotazioni")

            IndiceArticoloDaProdurre.Text = Capo("IndiceArticoloDaProdurre")
            CodiceArticoloDaProdurre.Text = Capo("CodiceArticoloDaProdurre")
            DescrizioneArticoloDaProdurre.Text = Capo("DescrizioneArticoloDaProdurre")
            QuantitaArticoloDaProdurre.Text = FormatNumber(Capo("QuantitaArticoloDaProdurre"), g_DecimaliQta)

            ' State 0 means production still to do, and any other value means it has been done.
            If Capo("StatoSchedaProduzione") = 0 Then
                StatoSchedaProduzione.Text = "Produzione da Effettuare"
                StatoSchedaProduzione.ForeColor = Color.FromArgb(64, 64, 64)
            Else
                StatoSchedaProduzione.Text = "Produzione Effettuata"
                StatoSchedaProduzione.ForeColor = Color.Green
            End If

            CodiceMagazzino.Text = Capo("CodiceMagazzino")
            NumeroLotto.Text = Capo("NumeroLotto")
            ' Lot expiry may be NULL in the table, so it is checked before it is assigned.
            If Not IsDBNull(Capo("ScadenzaLotto")) Then
                ScadenzaLotto.Text = Capo("ScadenzaLotto")
            Else
                ScadenzaLotto.Text = ""
            End If


        End If
        Capo.Close()

        ' The component grid and attachment label are refreshed even when no row was found.
        AggiornaGrigliaComponenti()
        AggiornaLabelAllegati()

        Modificato = False
    End Sub


    Public Sub ControllaSeEsisteNumeroSchedaProduzione()
        Dim Rs As New OleDbCommand
        Dim t, b As OleDbDataReader

        ' The check runs only for sheets not yet saved; a stored sheet keeps its number.
        If Val(Indice.Text) = 0 Then

            g_Comando = "Select Indice FROM TabellaSchedaProduzione WHERE TabellaSchedaProduzione.CodiceSchedaProduzione = '" & ConvertiInStringa(CodiceSchedaProduzione.Text) & "' and year(DataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) & " and TabellaSchedaProduzione.NumeroSchedaProduzione = " & Val(NumeroSchedaProduzione.Text) & ""

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            t = Rs.ExecuteReader()

            ' Each reader is closed before the command runs again on the same connection.
            If t.HasRows = False Then
                t.Close()
            Else ' esiste già, prendo il minore disponibile
                t.Close()

                g_Comando = "Select NumeroSchedaProduzione FROM TabellaSchedaProduzione WHERE TabellaSchedaProduzione.CodiceSchedaProduzione = '" & ConvertiInStringa(CodiceSchedaProduzione.Text) & "' and year(DataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) & " order by NumeroSchedaProduzione desc "

                Rs.CommandText = g_Comando
                Rs.Connection = ConnessioneDB
                b = Rs.ExecuteReader()
                If b.HasRows Then
                    b.Read()
                    ' If the highest number in that code and year is equal to or above the typed
                    ' one, the number is replaced with the highest plus one; e.g. typing 3 when
                    ' numbers 1 to 7 exist gives 8.
                    If b("NumeroSchedaProduzione") >= Val(NumeroSchedaProduzione.Text) Then
                        MsgBox("Attenzione, numero esistente. Verrà automaticamente inserito il primo numero disponibile!", vbInformation)
                        NumeroSchedaProduzione.Text = Val(b("NumeroSchedaProduzione")) + 1
                    End If
                End If
                b.Close()
            End If
        End If

    End Sub

End Class
