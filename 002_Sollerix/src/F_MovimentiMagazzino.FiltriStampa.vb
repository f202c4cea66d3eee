' Manages the filter panel of the warehouse movements form: the partner, article code and
' description, date range, warehouse and two free fields. It also copies the grid into a print
' table. Partners are held in two combos, IndiceAnagrafica and RagioneSociale, filled side by side
' so that one position refers to the same record in both; the warehouse combos Magazzino and
' CodiceMagazzino are matched the same way by position. Most filter edits set Aggiorna enabled and
' VerificaERiallineaGiacenze disabled, and the latter's EnabledChanged handler swaps its image and
' text colour. Each empty field is overlaid by a placeholder label, which hides on click or focus
' and reappears when the field is left empty. PreparaStampa and PreparaStampaOrizzontale empty
' TabellaStampa on ConnessioneDBLSollerix, then write a bold warehouse header, a rule line and one
' padded line per grid row.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Math
Imports System.Net.Mail
Imports Ionic.Zip

Partial Public Class F_MovimentiMagazzino
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reloads both partner combos from TabellaAnagrafiche in a single read loop, so the index list
    ''' and the name list grow in step and position n in one always matches position n in the other.
    ''' Rows with Indice 0 or below are left out, and the list is sorted by name.
    ''' </summary>
    Public Sub CaricaComboRagioneSociale()
        'Carica la combo con i dati contenuti nel file
        Dim g_ComandoSql As OleDbCommand = New OleDbCommand
        Me.Cursor = Cursors.WaitCursor

        Dim g_Rs As OleDbDataReader
        Dim var As String

        ' The text is saved, blanked and put back around Items.Clear so that the reload keeps
        ' whatever the user had typed or selected.
        var = RagioneSociale.Text
        RagioneSociale.Text = ""
        RagioneSociale.Items.Clear()
        RagioneSociale.Text = var

        var = IndiceAnagrafica.Text
        IndiceAnagrafica.Text = ""
        IndiceAnagrafica.Items.Clear()
        IndiceAnagrafica.Text = var

        ' A blank entry goes first in both lists, which keeps them aligned: choosing the blank
        ' name at position 0 picks the blank index at position 0.
        RagioneSociale.Items.Add("")
        IndiceAnagrafica.Items.Add("")

        ' g_Comando is not a local variable; it is shared text that every routine here overwrites
        ' before it runs a command.
        g_Comando = " select Indice, RagioneSociale from TabellaAnagrafiche where Indice > 0 ORDER by RagioneSociale "
        g_ComandoSql.CommandText = g_Comando

        g_ComandoSql.Connection = ConnessioneDB
        g_Rs = g_ComandoSql.ExecuteReader
        ' With no matching rows, each combo keeps only its blank entry.
        If g_Rs.HasRows Then
            Do While g_Rs.Read
                IndiceAnagrafica.Items.Add(g_Rs("Indice"))
                RagioneSociale.Items.Add(g_Rs("RagioneSociale"))
            Loop
        End If
        ' Closing the reader releases ConnessioneDB, because an OleDb connection cannot run
        ' another command while a reader is open on it.
        g_Rs.Close()
        g_Rs = Nothing

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Fills the partner code and name from one TabellaAnagrafiche record. CaricaDa picks the key.
    ''' With "Indice", the key is the numeric value of IndiceAnagrafica; Val turns non-numeric text
    ''' into 0, which matches no listed partner. With "Codice", the key is the CodiceRagioneSociale
    ''' text passed through ConvertiInStringa.
    ''' </summary>
    Public Sub CaricaDatiAnagrafica(ByVal CaricaDa As String)
        Dim g_ComandoSql As OleDbCommand = New OleDbCommand
        Dim g_Rs As OleDbDataReader

        If CaricaDa = "Indice" Then
            g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        End If

        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = '" & ConvertiInStringa(CodiceRagioneSociale.Text) & "' "
        End If

        g_ComandoSql.CommandText = g_Comando
        g_ComandoSql.Connection = ConnessioneDB
        g_Rs = g_ComandoSql.ExecuteReader
        Try
        ' Only the first matching row is read; when nothing matches, the code, name and index
        ' fields stay as they were.
        If g_Rs.HasRows Then
            g_Rs.Read()
            ' A lookup by code copies the record's Indice back, so IndiceAnagrafica matches the
            ' found partner; a lookup by index already has it.
            If CaricaDa = "Codice" Then IndiceAnagrafica.Text = g_Rs("Indice")
            If CaricaDa = "PartitaIva" Then IndiceAnagrafica.Text = g_Rs("Indice")
            If CaricaDa = "CodiceFiscale" Then IndiceAnagrafica.Text = g_Rs("Indice")

            ' The code and name are taken from the record. Setting RagioneSociale.Text fires its
            ' TextChanged handler, which marks the filters as changed.
            CodiceRagioneSociale.Text = g_Rs("Codice")
            RagioneSociale.Text = g_Rs("RagioneSociale") 'Visualizzo sulla scheda
        End If
        Finally
            ' Finally closes the reader even when reading a field throws, so the connection is not
            ' left with an open reader.
            g_Rs.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Relies on the parallel lists: choosing the third name (SelectedIndex 2) copies the third
    ''' IndiceAnagrafica item, and the lookup by "Indice" then fills the code. If a step raises, On
    ''' Error Resume Next skips it and runs the following lines; for example, a SelectedIndex of -1
    ''' makes Items.Item fail.
    ''' </summary>
    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged
        On Error Resume Next

        IndiceAnagrafica.Text = IndiceAnagrafica.Items.Item(RagioneSociale.SelectedIndex)
        CaricaDatiAnagrafica("Indice")
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False

        On Error GoTo 0
    End Sub
    Private Sub RagioneSociale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        ' Enter (code 13) leaves the partner fields
        ' alone. Any other key means the name is being retyped, so the stored index and code no
        ' longer belong to it and are cleared.
        If KeyAscii = 13 Then
            Exit Sub
        End If

        IndiceAnagrafica.Text = ""
        CodiceRagioneSociale.Text = ""
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub
    ''' <summary>
    ''' Enter resolves the typed code through TrovaDatiArticolo. An empty description counts as not
    ''' found and clears both fields; otherwise the code box is rewritten with the value returned
    ''' for "Codice". Any other key clears the description, because it no longer belongs to the text
    ''' being typed.
    ''' </summary>
    Private Sub CodiceArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceArticolo.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 13 Then
            DescrizioneArticolo.Text = TrovaDatiArticolo(ConvertiInStringa(CodiceArticolo.Text), "Descrizione")
            If DescrizioneArticolo.Text = "" Then
                CodiceArticolo.Text = ""
                DescrizioneArticolo.Text = ""
            Else
                CodiceArticolo.Text = TrovaDatiArticolo(ConvertiInStringa(CodiceArticolo.Text), "Codice")
            End If
        Else
            DescrizioneArticolo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The calendar dialog exchanges its date through g_DataSelezionata. The field's current text
    ''' is loaded into it before the modal ShowDialog, and it is read back afterwards; an empty
    ''' result leaves the field unchanged. A valid start date also ticks SoloMovimentati.
    ''' </summary>
    Private Sub Dal_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.DoubleClick
        On Error Resume Next

        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata

        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False

        If IsDateCris(Dal.Text) Then SoloMovimentati.Checked = True


        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Reacts only when the text passes IsDateCris or is empty.
    ''' </summary>
    Private Sub Dal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dal.KeyUp
        If IsDateCris(Dal.Text) Or Dal.Text = "" Then
            Aggiorna.Enabled = True
            VerificaERiallineaGiacenze.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same calendar exchange as Dal_DoubleClick, applied to the end date.
    ''' </summary>
    Private Sub Al_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.DoubleClick
        On Error Resume Next

        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata

        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False

        If IsDateCris(Al.Text) Then SoloMovimentati.Checked = True

        On Error GoTo 0
    End Sub
    Private Sub Al_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Al.KeyUp
        If IsDateCris(Al.Text) Or Al.Text = "" Then
            Aggiorna.Enabled = True
            VerificaERiallineaGiacenze.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Landscape variant of PreparaStampa; the only differences are a 191-character line and a
    ''' longer rule. Only grid column 0 is printed (Indice stays 0). The progress bar advances one
    ''' step per grid row, whether or not that row is written.
    ''' </summary>
    Public Sub PreparaStampaOrizzontale()
        'Scrive i dati da stampare

        Dim g_ComandoSql As OleDbCommand
        Dim g_Rs As OleDbDataReader

        Dim giacConTesto As Double
        Dim Indice As Integer
        Dim w_Colonna As Double

        Dim w_Lunghezza As Integer
        Dim LunghezzaColonna As Integer
        Dim w_Testo As String

        'In questo form 6 righe di testa
        Dim NumeroRighePredefinite As Long
        NumeroRighePredefinite = 6

        ' Maximum equals RowCount, and the loop adds one step per row.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        g_ComandoSql = New OleDbCommand

        ' The table is emptied first, so each run holds only the current grid.
        g_Comando = "DELETE from TabellaStampa "

        g_ComandoSql.CommandText = g_Comando
        ' The print table lives on ConnessioneDBLSollerix, not on the ConnessioneDB connection used
        ' for lookups.
        g_ComandoSql.Connection = ConnessioneDBLSollerix
        g_ComandoSql.ExecuteNonQuery()
        g_ComandoSql.Dispose()

        Dim Descrizione As String
        Descrizione = "MAGAZZINO: " & Magazzino.Text
        'Scrive l'intestazione di stampa nella tabella tabellastampa destinata alla stampa
        g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Grassetto)"
        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Descrizione) & "', '" & ConvertiTrueFalse(True) & "')"

        g_ComandoSql.CommandText = g_Comando
        g_ComandoSql.Connection = ConnessioneDBLSollerix
        g_ComandoSql.ExecuteNonQuery()
        g_ComandoSql.Dispose()

        Descrizione = "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------"

        g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Grassetto)"
        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Descrizione) & "', " & ConvertiTrueFalse(False) & ")"

        g_ComandoSql.CommandText = g_Comando
        g_ComandoSql.Connection = ConnessioneDBLSollerix
        g_ComandoSql.ExecuteNonQuery()
        g_ComandoSql.Dispose()

        'devo individuare l'Indice
        Indice = 0
        ' Every printed line is padded or cut to exactly 191 characters.
        LunghezzaColonna = 191


        If Griglia.Rows.Count > 0 Then

            For Riga = 0 To Griglia.RowCount - 1
                Descrizione = ""

                ' If column 0 is hidden or has an explicit alignment, Descrizione stays empty, and
                ' a non-empty cell is then written as an empty line.
                If Griglia.Columns(Indice).Visible Then
                    If Griglia.Columns(Indice).DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet Then
                        'Allineamento normale

                        'devo predisporre la riga di stampa
                        w_Testo = Griglia.Rows(Riga).Cells(Indice).FormattedValue
                        w_Lunghezza = LunghezzaColonna


                        'Occore aggiungere dei blank finchè len(dettaglio é minore di lunghezza
                        Descrizione = Descrizione & LSet(w_Testo, w_Lunghezza)

                        ' A leading " ∟ " marker (space, symbol, space) becomes three spaces. The
                        ' indentation is kept, the symbol is dropped, and the length stays the
                        ' same.
                        If Mid(Descrizione, 1, 3) = " ∟ " Then Descrizione = "   " & Mid(Descrizione, 4, Len(Descrizione))

                    End If
                End If

                ' A row whose first cell shows no text produces no print line.
                If Griglia.Rows(Riga).Cells(Indice).FormattedValue <> "" Then

                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Grassetto) "
                    ' A WhiteSmoke background on the cell is the signal that marks a line as bold
                    ' in the Grassetto column.
                    If Griglia.Item(Indice, Riga).Style.BackColor = Color.WhiteSmoke Then
                        ' LSet has already fixed the line at 191 characters, so the 255-character
                        ' cap from Mid leaves it whole.
                        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Mid(Descrizione, 1, 255)) & "', " & ConvertiTrueFalse(True) & ")"
                    Else
                        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Mid(Descrizione, 1, 255)) & "', " & ConvertiTrueFalse(False) & ")"
                    End If
                    g_ComandoSql.CommandText = g_Comando
                    g_ComandoSql.Connection = ConnessioneDBLSollerix
                    g_ComandoSql.ExecuteNonQuery()
                    g_ComandoSql.Dispose()

                End If

                ' Maximum equals RowCount and there is one step per row, so Value never exceeds
                ' it. Refresh repaints the bar during the loop.
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ProgressBarMenu.Refresh()

            Next Riga
        End If
        ' Resetting the bar to 0 empties it once the table is written.
        ProgressBarMenu.Value = 0

    End Sub
    ''' <summary>
    ''' Portrait print preparation. It clears TabellaStampa, writes a bold header with the warehouse
    ''' name and a rule line, and then writes one line per grid row whose first cell is not empty.
    ''' Each line is padded to 132 characters and flagged bold when the cell background is
    ''' WhiteSmoke.
    ''' </summary>
    Public Sub PreparaStampa()
        'Scrive i dati da stampare

        Dim g_ComandoSql As OleDbCommand
        Dim g_Rs As OleDbDataReader

        Dim giacConTesto As Double
        Dim Indice As Integer
        Dim w_Colonna As Double

        Dim w_Lunghezza As Integer
        Dim LunghezzaColonna As Integer
        Dim w_Testo As String

        'In questo form 6 righe di testa
        Dim NumeroRighePredefinite As Long
        NumeroRighePredefinite = 6

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        g_ComandoSql = New OleDbCommand

        g_Comando = "DELETE from TabellaStampa "

        g_ComandoSql.CommandText = g_Comando
        g_ComandoSql.Connection = ConnessioneDBLSollerix
        g_ComandoSql.ExecuteNonQuery()
        g_ComandoSql.Dispose()


        Dim Descrizione As String
        Descrizione = "MAGAZZINO: " & Magazzino.Text
        'Scrive l'intestazione di stampa nella tabella tabellastampa destinata alla stampa
        g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Grassetto)"
        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Descrizione) & "', '" & ConvertiTrueFalse(True) & "')"

        g_ComandoSql.CommandText = g_Comando
        g_ComandoSql.Connection = ConnessioneDBLSollerix
        g_ComandoSql.ExecuteNonQuery()
        g_ComandoSql.Dispose()

        Descrizione = "------------------------------------------------------------------------------------------------------------------------------------"

        g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Grassetto)"
        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Descrizione) & "', " & ConvertiTrueFalse(False) & ")"

        g_ComandoSql.CommandText = g_Comando
        g_ComandoSql.Connection = ConnessioneDBLSollerix
        g_ComandoSql.ExecuteNonQuery()
        g_ComandoSql.Dispose()

        'devo individuare l'Indice
        Indice = 0
        ' Lines are padded or cut to exactly 132 characters; for example, "ABC" becomes "ABC"
        ' followed by 129 spaces.
        LunghezzaColonna = 132


        If Griglia.Rows.Count > 0 Then

            For Riga = 0 To Griglia.RowCount - 1
                Descrizione = ""

                If Griglia.Columns(Indice).Visible Then
                    If Griglia.Columns(Indice).DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet Then
                        'Allineamento normale

                        'devo predisporre la riga di stampa
                        w_Testo = Griglia.Rows(Riga).Cells(Indice).FormattedValue
                        w_Lunghezza = LunghezzaColonna


                        'Occore aggiungere dei blank finchè len(dettaglio é minore di lunghezza
                        Descrizione = Descrizione & LSet(w_Testo, w_Lunghezza)

                        ' The " ∟ " marker is replaced by three spaces here as well, so the length
                        ' stays 132.
                        If Mid(Descrizione, 1, 3) = " ∟ " Then Descrizione = "   " & Mid(Descrizione, 4, Len(Descrizione))

                    End If
                End If

                If Griglia.Rows(Riga).Cells(Indice).FormattedValue <> "" Then

                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Grassetto) "
                    ' A WhiteSmoke background marks bold lines here as well.
                    If Griglia.Item(Indice, Riga).Style.BackColor = Color.WhiteSmoke Then
                        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Mid(Descrizione, 1, 255)) & "', " & ConvertiTrueFalse(True) & ")"
                    Else
                        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Mid(Descrizione, 1, 255)) & "', " & ConvertiTrueFalse(False) & ")"
                    End If
                    g_ComandoSql.CommandText = g_Comando
                    g_ComandoSql.Connection = ConnessioneDBLSollerix
                    g_ComandoSql.ExecuteNonQuery()
                    g_ComandoSql.Dispose()

                End If

                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ProgressBarMenu.Refresh()

            Next Riga
        End If
        ' Clears the bar after the last row.
        ProgressBarMenu.Value = 0

    End Sub
    ''' <summary>
    ''' The warehouse name combo and code combo are matched by position: selecting entry n in one
    ''' sets the other to its entry n.
    ''' </summary>
    Private Sub Magazzino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Magazzino.SelectedIndexChanged
        CodiceMagazzino.Text = CodiceMagazzino.Items.Item(Magazzino.SelectedIndex)
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub

    Private Sub CodiceMagazzino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CodiceMagazzino.SelectedIndexChanged
        Magazzino.Text = Magazzino.Items.Item(CodiceMagazzino.SelectedIndex)
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False

    End Sub

    ''' <summary>
    ''' Each placeholder label sits over its empty field. Clicking the label hides it and moves
    ''' focus into the field, and the field's GotFocus handler also hides it.
    ''' </summary>
    Private Sub LabelCodice_Click(sender As Object, e As EventArgs) Handles LabelCodice.Click
        LabelCodice.Visible = False
        CodiceArticolo.Focus()
    End Sub
    ''' <summary>
    ''' Selecting the whole text on entry means typing replaces the previous code.
    ''' </summary>
    Private Sub CodiceArticolo_GotFocus(sender As Object, e As EventArgs) Handles CodiceArticolo.GotFocus
        LabelCodice.Visible = False
        If CodiceArticolo.Text <> "" Then
            CodiceArticolo.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Leaving the field runs the same resolution as Enter, so a code left by Tab or mouse click is
    ''' also checked. An unknown code empties both fields.
    ''' </summary>
    Private Sub CodiceArticolo_LostFocus(sender As Object, e As EventArgs) Handles CodiceArticolo.LostFocus
        If CodiceArticolo.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If

        If CodiceArticolo.Text = "" Then
            DescrizioneArticolo.Text = ""
        Else
            DescrizioneArticolo.Text = TrovaDatiArticolo(ConvertiInStringa(CodiceArticolo.Text), "Descrizione")
            If DescrizioneArticolo.Text = "" Then
                CodiceArticolo.Text = ""
                DescrizioneArticolo.Text = ""
            Else
                CodiceArticolo.Text = TrovaDatiArticolo(ConvertiInStringa(CodiceArticolo.Text), "Codice")
            End If
        End If
    End Sub
    ''' <summary>
    ''' While the field has focus the label stays hidden, even when the field is empty. An empty
    ''' field that is cleared from code while unfocused shows the label again. Every change marks
    ''' the filters as changed.
    ''' </summary>
    Private Sub CodiceArticolo_TextChanged(sender As Object, e As EventArgs) Handles CodiceArticolo.TextChanged
        If CodiceArticolo.Text = "" And CodiceArticolo.Focused = False Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False

    End Sub
    Private Sub LabelDescrizione_Click(sender As Object, e As EventArgs) Handles LabelDescrizione.Click
        LabelDescrizione.Visible = False
        DescrizioneArticolo.Focus()

    End Sub
    ''' <summary>
    ''' Same placeholder behaviour as the article code, applied to the description field.
    ''' </summary>
    Private Sub DescrizioneArticolo_GotFocus(sender As Object, e As EventArgs) Handles DescrizioneArticolo.GotFocus
        LabelDescrizione.Visible = False
        If DescrizioneArticolo.Text <> "" Then
            DescrizioneArticolo.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' The description is not looked up when the field is left; only the label is updated.
    ''' </summary>
    Private Sub DescrizioneArticolo_LostFocus(sender As Object, e As EventArgs) Handles DescrizioneArticolo.LostFocus
        If DescrizioneArticolo.Text = "" Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub
    Private Sub DescrizioneArticolo_TextChanged(sender As Object, e As EventArgs) Handles DescrizioneArticolo.TextChanged
        If DescrizioneArticolo.Text = "" And DescrizioneArticolo.Focused = False Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Opens the calendar like a double-click, then focuses Dal. Aggiorna is not set here directly,
    ''' but a changed date fires Dal_TextChanged, which sets it.
    ''' </summary>
    Private Sub LabelDal_Click(sender As Object, e As EventArgs) Handles LabelDal.Click
        On Error Resume Next

        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata
        Dal.Focus()

        On Error GoTo 0
    End Sub
    Private Sub Dal_GotFocus(sender As Object, e As EventArgs) Handles Dal.GotFocus
        LabelDal.Visible = False
        If Dal.Text <> "" Then
            Dal.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' The label is updated first. The text is then passed through ConvertiInData, and anything
    ''' that still fails IsDateCris is cleared. Since Dal no longer has focus, that clearing fires
    ''' TextChanged with Focused False, and the label stays visible. A valid date ticks
    ''' SoloMovimentati.
    ''' </summary>
    Private Sub Dal_LostFocus(sender As Object, e As EventArgs) Handles Dal.LostFocus
        If Dal.Text = "" Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If
        Dal.Text = ConvertiInData(Dal.Text)
        If IsDateCris(Dal.Text) = False Then
            Dal.Text = ""
        End If

        If IsDateCris(Dal.Text) Then SoloMovimentati.Checked = True

    End Sub
    ''' <summary>
    ''' Any edit of the start date, including the clearing done on LostFocus, marks the filters as
    ''' changed.
    ''' </summary>
    Private Sub Dal_TextChanged(sender As Object, e As EventArgs) Handles Dal.TextChanged
        If Dal.Text = "" And Dal.Focused = False Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub
    ''' <summary>
    ''' Calendar via the label for the end date, mirroring LabelDal_Click.
    ''' </summary>
    Private Sub LabelAl_Click(sender As Object, e As EventArgs) Handles LabelAl.Click
        On Error Resume Next

        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata
        Al.Focus()

        On Error GoTo 0
    End Sub
    Private Sub Al_GotFocus(sender As Object, e As EventArgs) Handles Al.GotFocus
        LabelAl.Visible = False
        If Al.Text <> "" Then
            Al.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Normalises the end date the same way as Dal_LostFocus: convert, clear it if invalid, and
    ''' tick SoloMovimentati when a valid date remains.
    ''' </summary>
    Private Sub Al_LostFocus(sender As Object, e As EventArgs) Handles Al.LostFocus
        If Al.Text = "" Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If
        Al.Text = ConvertiInData(Al.Text)
        If IsDateCris(Al.Text) = False Then
            Al.Text = ""
        End If

        If IsDateCris(Al.Text) Then SoloMovimentati.Checked = True
    End Sub
    Private Sub Al_TextChanged(sender As Object, e As EventArgs) Handles Al.TextChanged
        If Al.Text = "" And Al.Focused = False Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub
    ''' <summary>
    ''' Enter looks up the partner by code only when IndiceAnagrafica has no value (Val gives 0),
    ''' and then moves focus to the name combo. Retyping the name clears the index, which allows a
    ''' fresh lookup by code.
    ''' </summary>
    Private Sub CodiceRagioneSociale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceRagioneSociale.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 13 Then
            If Val(IndiceAnagrafica.Text) = 0 Then
                CaricaDatiAnagrafica("Codice")
            End If
            RagioneSociale.Focus()
        End If
    End Sub
    Private Sub LabelCodiceRagioneSociale_Click(sender As Object, e As EventArgs) Handles LabelCodiceRagioneSociale.Click
        LabelCodiceRagioneSociale.Visible = False
        CodiceRagioneSociale.Focus()
    End Sub
    Private Sub CodiceRagioneSociale_GotFocus(sender As Object, e As EventArgs) Handles CodiceRagioneSociale.GotFocus
        LabelCodiceRagioneSociale.Visible = False
        If CodiceRagioneSociale.Text <> "" Then
            CodiceRagioneSociale.SelectAll()
        End If
    End Sub
    Private Sub CodiceRagioneSociale_LostFocus(sender As Object, e As EventArgs) Handles CodiceRagioneSociale.LostFocus
        If CodiceRagioneSociale.Text = "" Then
            LabelCodiceRagioneSociale.Visible = True
        Else
            LabelCodiceRagioneSociale.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Unlike the name combo, a change to the partner code does not mark the filters as changed
    ''' here.
    ''' </summary>
    Private Sub CodiceRagioneSociale_TextChanged(sender As Object, e As EventArgs) Handles CodiceRagioneSociale.TextChanged
        If CodiceRagioneSociale.Text = "" And CodiceRagioneSociale.Focused = False Then
            LabelCodiceRagioneSociale.Visible = True
        Else
            LabelCodiceRagioneSociale.Visible = False
        End If
    End Sub
    Private Sub LabelRagioneSociale_Click(sender As Object, e As EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub
    Private Sub RagioneSociale_GotFocus(sender As Object, e As EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then
            RagioneSociale.SelectAll()
        End If

    End Sub
    Private Sub RagioneSociale_LostFocus(sender As Object, e As EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Programmatic changes, such as CaricaDatiAnagrafica setting the name, also pass through here
    ''' and disable VerificaERiallineaGiacenze.
    ''' </summary>
    Private Sub RagioneSociale_TextChanged(sender As Object, e As EventArgs) Handles RagioneSociale.TextChanged
        If RagioneSociale.Text = "" And RagioneSociale.Focused = False Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub
    ''' <summary>
    ''' Each image comes from a separate image holder on the form (ImmagineRiallineaMagazzino1 when
    ''' enabled, ImmagineRiallineaMagazzino0 when disabled), and the text colour changes with it.
    ''' </summary>
    Private Sub VerificaERiallineaGiacenze_EnabledChanged(sender As Object, e As EventArgs) Handles VerificaERiallineaGiacenze.EnabledChanged

        If VerificaERiallineaGiacenze.Enabled = True Then
            VerificaERiallineaGiacenze.Image = ImmagineRiallineaMagazzino1.Image
            VerificaERiallineaGiacenze.ForeColor = Color.Black
        Else
            VerificaERiallineaGiacenze.Image = ImmagineRiallineaMagazzino0.Image
            VerificaERiallineaGiacenze.ForeColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Campo1 and Campo2 follow the same placeholder-label behaviour as the other filter fields.
    ''' </summary>
    Private Sub LabelCampo1_Click(sender As Object, e As EventArgs) Handles LabelCampo1.Click
        LabelCampo1.Visible = False
        Campo1.Focus()

    End Sub
    Private Sub Campo1_GotFocus(sender As Object, e As EventArgs) Handles Campo1.GotFocus
        LabelCampo1.Visible = False
        If Campo1.Text <> "" Then
            Campo1.SelectAll()
        End If
    End Sub
    Private Sub Campo1_LostFocus(sender As Object, e As EventArgs) Handles Campo1.LostFocus
        If Campo1.Text = "" Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Edits to Campo1 mark the filters as changed, like the other filter fields.
    ''' </summary>
    Private Sub Campo1_TextChanged(sender As Object, e As EventArgs) Handles Campo1.TextChanged
        If Campo1.Text = "" And Campo1.Focused = False Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub

    Private Sub LabelCampo2_Click(sender As Object, e As EventArgs) Handles LabelCampo2.Click
        LabelCampo2.Visible = False
        Campo2.Focus()
    End Sub
    Private Sub Campo2_GotFocus(sender As Object, e As EventArgs) Handles Campo2.GotFocus
        LabelCampo2.Visible = False
        If Campo2.Text <> "" Then
            Campo2.SelectAll()
        End If
    End Sub
    Private Sub Campo2_LostFocus(sender As Object, e As EventArgs) Handles Campo2.LostFocus
        If Campo2.Text = "" Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

End Class
