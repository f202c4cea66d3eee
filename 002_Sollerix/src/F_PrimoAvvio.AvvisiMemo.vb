' Checks whether the server's count of inserted announcements differs from the local copy and
' copies it down, builds the startup notice grid, opens other forms from links, grid clicks and
' the menu, reloads the memo list when its filter changes, runs existence and latest-date checks
' against ConnessioneDB, and fills sample jobs and inventory data. Two connections are shared:
' ConnessioneDBeSollerix for the server, which this code opens and closes, and ConnessioneDB for
' the local database, which it expects to be open already. Every SQL text goes through the shared
' g_Comando before it is assigned to a command.
Imports System.Data.OleDb
Imports Sollerix.FunzioniGenerali
Imports Sollerix.DichiarazioniGenerali
Imports Sollerix.Utility

Partial Public Class F_PrimoAvvio
    Inherits Form

    ''' <summary>
    ''' Copies NumeroAnnunciInseriti from the server's ConfigurazionieSollerix row 1 into the local
    ''' TabellaConfigurazioni row 1. It uses the connection string already on
    ''' ConnessioneDBeSollerix, such as the one InseritiNuoviAnnunci builds. If the server row is
    ''' missing, NumeroAnnunciDB keeps its default of 0 and 0 is written.
    ''' </summary>
    Sub AggiornaNumeroAnnunciDB()

        Dim Comando As New OleDbCommand()
        Dim ComandoNumeroAnnunciDB As New OleDbCommand()
        Dim ReaderNumeroAnnunciDB As OleDb.OleDbDataReader
        Dim NumeroAnnunciDB As Integer


        g_Comando = "Select NumeroAnnunciInseriti FROM ConfigurazionieSollerix where Indice = 1 "


        ComandoNumeroAnnunciDB.CommandText = g_Comando
        ComandoNumeroAnnunciDB.Connection = ConnessioneDBeSollerix
        If ConnessioneDBeSollerix.State = ConnectionState.Closed Then
            ConnessioneDBeSollerix.Open()
        End If
        ReaderNumeroAnnunciDB = ComandoNumeroAnnunciDB.ExecuteReader()

        If ReaderNumeroAnnunciDB.HasRows Then

            ReaderNumeroAnnunciDB.Read()

            NumeroAnnunciDB = CInt(ReaderNumeroAnnunciDB("NumeroAnnunciInseriti"))

        End If

        ReaderNumeroAnnunciDB.Close()
        ' The server connection is closed before the local part, so only ConnessioneDB is in use
        ' from here on.
        ConnessioneDBeSollerix.Close()

        Dim ComandoNumeroAnnunciDBLocale_insert As New OleDbCommand()
        Dim ReaderNumeroAnnunciDBLocale_insert As OleDb.OleDbDataReader

        g_Comando = "Select Indice FROM TabellaConfigurazioni where Indice = 1 "

        ComandoNumeroAnnunciDBLocale_insert.CommandText = g_Comando
        ComandoNumeroAnnunciDBLocale_insert.Connection = ConnessioneDB
        ReaderNumeroAnnunciDBLocale_insert = ComandoNumeroAnnunciDBLocale_insert.ExecuteReader()

        ' The UPDATE runs only if local row 1 exists, and no row is inserted when it does not.
        If ReaderNumeroAnnunciDBLocale_insert.HasRows Then

            ReaderNumeroAnnunciDBLocale_insert.Read()

            g_Comando = "UPDATE TabellaConfigurazioni SET "
            g_Comando += "NumeroAnnunciInseriti = " & NumeroAnnunciDB & " "
            g_Comando += "WHERE indice = 1 "

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If
        ReaderNumeroAnnunciDBLocale_insert.Close()
    End Sub

    Function InseritiNuoviAnnunci() As Boolean

        Dim ComandoLocale As New OleDbCommand()
        Dim ReaderLocale As OleDb.OleDbDataReader
        Dim NumeroDBeSollerixServer As Integer
        Dim NumeroDBLocale As Integer

        If IPServerPrincipaleSQL = "" Or Len(IPServerPrincipaleSQL) > 20 Or Len(IPServerPrincipaleSQL) < 10 Or IPServerPrincipaleSQL = "0.0.0.0" Then Exit Function
        ConnessioneDBeSollerix.ConnectionString = "provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & _
        ";Initial Catalog=" & "eSollerix" & _
        ";User Id=" & "YOUR_USER_ID" & _
        ";Password=" & "YOUR_PASSWORD;"
        If ConnessioneDBeSollerix.State = ConnectionState.Closed Then
            ConnessioneDBeSollerix.Open()
        End If

        g_Comando = "Select NumeroAnnunciInseriti FROM ConfigurazionieSollerix where Indice = 1 "

        ComandoLocale.CommandText = g_Comando
        ComandoLocale.Connection = ConnessioneDBeSollerix
        ReaderLocale = ComandoLocale.ExecuteReader()

        ' A missing row or a DBNull value both leave the server count at 0, so a server row with
        ' no value matches a local count of 0.
        If ReaderLocale.HasRows Then

            ReaderLocale.Read()

            If Not IsDBNull(ReaderLocale("NumeroAnnunciInseriti")) Then
                NumeroDBeSollerixServer = CInt(ReaderLocale("NumeroAnnunciInseriti"))
            Else
                NumeroDBeSollerixServer = 0
            End If

        End If
        ReaderLocale.Close()

        Dim ComandoServerLocale As New OleDbCommand()
        Dim ReaderServerLocale As OleDb.OleDbDataReader

        g_Comando = "Select NumeroAnnunciInseriti FROM TabellaConfigurazioni where Indice = 1 "

        ComandoServerLocale.CommandText = g_Comando
        ComandoServerLocale.Connection = ConnessioneDB
        ReaderServerLocale = ComandoServerLocale.ExecuteReader()

        If ReaderServerLocale.HasRows Then

            ReaderServerLocale.Read()

            If Not IsDBNull(ReaderServerLocale("NumeroAnnunciInseriti")) Then
                NumeroDBLocale = CInt(ReaderServerLocale("NumeroAnnunciInseriti"))
            Else
                NumeroDBLocale = 0
            End If

        End If
        ReaderServerLocale.Close()

        ' Both readers are closed before the server connection is closed. ConnessioneDB stays
        ' open.
        ConnessioneDBeSollerix.Close()

        If NumeroDBeSollerixServer <> NumeroDBLocale Then

            InseritiNuoviAnnunci = True
        Else

            InseritiNuoviAnnunci = False
        End If

    End Function

    ''' <summary>
    ''' Hides the grids while their columns are resized and shows them again afterwards. Each width
    ''' is the grid width minus the fixed columns beside it. For example, a 1000-pixel
    ''' GrigliaScadenze gives ColumnClienteFornitore 1000 - 378 = 622, and a 1000-pixel
    ''' GrigliaUltimiDocumenti gives ColumnRagioneSociale 1000 - 643 = 357.
    ''' </summary>
    Private Sub PanelInfo_Click(sender As Object, e As EventArgs) Handles PanelInfo.Click
        GrigliaScadenze.Visible = False
        GrigliaSottoScorta.Visible = False
        GrigliaUltimiDocumenti.Visible = False
        GrigliaMemo.Visible = False

        ColumnClienteFornitore.Width = GrigliaScadenze.Width - 60 - 80 - 90 - 90 - 58
        ColumnDescrizione.Width = GrigliaSottoScorta.Width - 540
        ColumnRagioneSociale.Width = GrigliaUltimiDocumenti.Width - 60 - 200 - 50 - 40 - 80 - 95 - 18 - 40 - 60
        ColumnDescrizioneMemo.Width = GrigliaMemo.Width - 230
        ColumnDescrizioneAutomezzoAziendale.Width = GrigliaScadenzeAutomezziAziendali.Width - 418

        GrigliaScadenze.Visible = True
        GrigliaSottoScorta.Visible = True
        GrigliaUltimiDocumenti.Visible = True
        GrigliaMemo.Visible = True
    End Sub

    ''' <summary>
    ''' Returns True when at least one notice was added and the default False otherwise. Column 0
    ''' holds the text shown to the user, and column 1 holds the key that GrigliaAvvisi_Click
    ''' matches on.
    ''' </summary>
    Function CaricaAvvisi() As Boolean

        ' Errors are ignored while clearing, so the grid is emptied whether or not it had a data
        ' source.
        On Error Resume Next
        GrigliaAvvisi.DataSource = Nothing
        GrigliaAvvisi.RowCount = 0
        On Error GoTo 0

        ' Each notice is driven by a stored setting equal to "SI". Both can appear, and the second
        ' one is added below the first.
        If LeggiVarString("EseguireRiallineamentoPrezziArticoli") = "SI" Then

            GrigliaAvvisi.Rows.Add()

            GrigliaAvvisi.Rows(GrigliaAvvisi.RowCount - 1).Cells(0).Value = "Riscontrato disallineamento prezzi ..."
            GrigliaAvvisi.Rows(GrigliaAvvisi.RowCount - 1).Cells(1).Value = "DisallineamentoPrezzi"

            CaricaAvvisi = True
        End If


        If LeggiVarString("EseguireRiallineamentoRegistroIva") = "SI" Then

            GrigliaAvvisi.Rows.Add()

            GrigliaAvvisi.Rows(GrigliaAvvisi.RowCount - 1).Cells(0).Value = "Riallineamento Registro Iva necessario ..."
            GrigliaAvvisi.Rows(GrigliaAvvisi.RowCount - 1).Cells(1).Value = "RiallineamentoRegistroIva"

            CaricaAvvisi = True
        End If

    End Function

    Private Sub GrigliaAvvisi_Click(sender As Object, e As EventArgs) Handles GrigliaAvvisi.Click

        ' A click on an empty grid, where CurrentRow is Nothing, does nothing.
        If GrigliaAvvisi.CurrentRow Is Nothing Then Exit Sub
        ' With errors ignored from here on, a failure while opening a form skips that statement
        ' instead of stopping the handler.
        On Error Resume Next
        If GrigliaAvvisi.Rows(GrigliaAvvisi.CurrentRow.Index).Cells(1).FormattedValue = "DisallineamentoPrezzi" Then

            ' Only the price notice is restricted: any user other than Amministratore needs
            ' g_PermessiMagazzino, and without it the click does nothing, not even clearing the
            ' selection.
            If g_Utente <> "Amministratore" Then
                If g_PermessiMagazzino = False Then Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            F_RiallineamentoPrezziArticoli.Show()
            F_RiallineamentoPrezziArticoli.WindowState = FormWindowState.Normal
            Me.Cursor = Cursors.Default
            F_RiallineamentoPrezziArticoli.ReimpostaATuttiGliArticoli.Focus()
            ' Both branches set this shared flag to True, and this method never sets it back.
            EseguiAggiornaSituazioneGroupBoxMenuInActivated = True

        ElseIf GrigliaAvvisi.Rows(GrigliaAvvisi.CurrentRow.Index).Cells(1).FormattedValue = "RiallineamentoRegistroIva" Then

            Me.Cursor = Cursors.WaitCursor
            F_RiallineamentoRegistroIva.Show()
            F_RiallineamentoRegistroIva.WindowState = FormWindowState.Normal
            Me.Cursor = Cursors.Default
            EseguiAggiornaSituazioneGroupBoxMenuInActivated = True
        End If

        GrigliaAvvisi.ClearSelection()
        On Error GoTo 0
    End Sub

    Private Sub LinkLabelCreaNuovoDocumento_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelCreaNuovoDocumento.LinkClicked

        Me.Cursor = Cursors.WaitCursor
        ' The selected-document code is emptied before F_Documenti is shown, so it is already
        ' empty when the form opens.
        g_CodiceDocumentoSelezionatoInGrigliaAvvio = ""
        F_Documenti.Show()
        F_Documenti.WindowState = FormWindowState.Normal
        F_Documenti.RagioneSociale.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CreaMemo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CreaMemo.LinkClicked

        ' F_Memo is closed first because ShowDialog throws on a form that is already visible.
        F_Memo.Close()

        F_Memo.ShowDialog()

        ' The flag is True only while InserisciMemo runs, and the memo list is reloaded only when
        ' the dialog reported a change. The change flag is then reset so the next dialog starts
        ' clean.
        AggiornareContenutiGroupBoxInfoAvvio = True
        If g_MemoInseritaModificata Then InserisciMemo()
        AggiornareContenutiGroupBoxInfoAvvio = False

        g_MemoInseritaModificata = False
    End Sub

    ''' <summary>
    ''' Each of the three memo filter handlers reloads the list and then saves all three radio
    ''' states, not just the clicked one, as integers through ConvertiTrueFalse, so the stored
    ''' filter always matches the screen.
    ''' </summary>
    Private Sub TutteMemo_MouseUp(sender As Object, e As MouseEventArgs) Handles TutteMemo.MouseUp

        AggiornareContenutiGroupBoxInfoAvvio = True
        InserisciMemo()
        AggiornareContenutiGroupBoxInfoAvvio = False

        ScriviVarInteger("F_PrimoAvvio_TutteMemo", ConvertiTrueFalse(TutteMemo.Checked))
        ScriviVarInteger("F_PrimoAvvio_SoloMemoDaEseguire", ConvertiTrueFalse(SoloMemoDaEseguire.Checked))
        ScriviVarInteger("F_PrimoAvvio_SoloMemoEseguite", ConvertiTrueFalse(SoloMemoEseguite.Checked))

    End Sub

    Private Sub SoloMemoDaEseguire_MouseUp(sender As Object, e As MouseEventArgs) Handles SoloMemoDaEseguire.MouseUp

        AggiornareContenutiGroupBoxInfoAvvio = True
        InserisciMemo()
        AggiornareContenutiGroupBoxInfoAvvio = False

        ScriviVarInteger("F_PrimoAvvio_TutteMemo", ConvertiTrueFalse(TutteMemo.Checked))
        ScriviVarInteger("F_PrimoAvvio_SoloMemoDaEseguire", ConvertiTrueFalse(SoloMemoDaEseguire.Checked))
        ScriviVarInteger("F_PrimoAvvio_SoloMemoEseguite", ConvertiTrueFalse(SoloMemoEseguite.Checked))

    End Sub

    Private Sub SoloMemoEseguite_MouseUp(sender As Object, e As MouseEventArgs) Handles SoloMemoEseguite.MouseUp
        AggiornareContenutiGroupBoxInfoAvvio = True
        InserisciMemo()
        AggiornareContenutiGroupBoxInfoAvvio = False


        ScriviVarInteger("F_PrimoAvvio_TutteMemo", ConvertiTrueFalse(TutteMemo.Checked))
        ScriviVarInteger("F_PrimoAvvio_SoloMemoDaEseguire", ConvertiTrueFalse(SoloMemoDaEseguire.Checked))
        ScriviVarInteger("F_PrimoAvvio_SoloMemoEseguite", ConvertiTrueFalse(SoloMemoEseguite.Checked))

    End Sub

    Private Sub CommesseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CommesseToolStripMenuItem.Click
        ' Errors are ignored so that a failure while showing the form or focusing Codice does not
        ' raise.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        F_TabellaCommesse.Show()
        F_TabellaCommesse.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        F_TabellaCommesse.Codice.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' True when TabellaArticoli holds a row with this Indice. The number is put straight into the
    ''' SQL text, and ConnessioneDB must already be open.
    ''' </summary>
    Function EsistenzaArticolo(ByVal IndiceTMP As Long) As Boolean

        Dim ComandoArticolo As New OleDbCommand()

        EsistenzaArticolo = False

        Dim Myquery As String = "Select Indice FROM TabellaArticoli where Indice = " & IndiceTMP
        ComandoArticolo.CommandText = Myquery
        ComandoArticolo.Connection = ConnessioneDB

        Dim ReaderArticolo As OleDbDataReader = ComandoArticolo.ExecuteReader()

        If ReaderArticolo.HasRows Then

            ReaderArticolo.Read()

            EsistenzaArticolo = True

        End If
        ReaderArticolo.Close()

    End Function

    ''' <summary>
    ''' Reads only the first row of the date-descending list, which is the latest DataDocumento.
    ''' With no documents, the function returns the default Date value.
    ''' </summary>
    Function TrovaDataDocumentoPiuRecente() As Date
        Dim Comando As New OleDbCommand()
        Dim Myquery As String
        Myquery = "Select DataDocumento FROM TabellaDocumenti ORDER BY DataDocumento Desc "
        Comando.CommandText = Myquery
        Comando.Connection = ConnessioneDB
        Dim ReaderGriglia As OleDbDataReader = Comando.ExecuteReader()

        If ReaderGriglia.HasRows = True Then
            ReaderGriglia.Read()
            TrovaDataDocumentoPiuRecente = CDate(ReaderGriglia("DataDocumento"))
        End If
        ReaderGriglia.Close()

    End Function

    Function EsistenzaDocumenti() As Boolean
        Dim Comando As New OleDbCommand()
        Dim Myquery As String
        EsistenzaDocumenti = False
        ' TOP 1 limits the query to one row, since only whether a row exists matters here.
        Myquery = "Select TOP 1 Indice FROM TabellaDocumenti "
        Comando.CommandText = Myquery
        Comando.Connection = ConnessioneDB
        Dim ReaderGriglia As OleDbDataReader = Comando.ExecuteReader()

        If ReaderGriglia.HasRows = True Then

            ReaderGriglia.Read()

            EsistenzaDocumenti = True

        End If
        ReaderGriglia.Close()
    End Function

    ''' <summary>
    ''' Builds sample data. It inserts 200 active jobs, then, through F_Inventario, saves an
    ''' inventory for warehouse 03, gives its lines random quantities, realigns stock and starts a
    ''' new inventory. Nothing happens if the start date text fails IsDateCris.
    ''' </summary>
    Private Sub Step1CreazioneAutomaticaDati_Click(sender As Object, e As EventArgs) Handles Step1CreazioneAutomaticaDati.Click
        Dim Comando As New OleDbCommand()
        Dim ComandoUpdate As New OleDbCommand()
        Dim DataRiferimento As Date
        Dim Descrizione As String
        Dim Rnd As New System.Random


        Dim IndiceRiferimento As Integer
        If Not IsDateCris(Me.DataInizioInserimentoDocumenti.Text) Then Exit Sub

        DataRiferimento = DateValue(Me.DataInizioInserimentoDocumenti.Text)

        For IndiceRiferimento = 1 To 200

            Randomize()
            ' Each job gets a new Random seeded with TickCount plus the index, so seeds differ
            ' even within the same tick. Randomize seeds only the VB Rnd function, not
            ' System.Random.
            Rnd = New System.Random(Environment.TickCount + IndiceRiferimento)

            Descrizione = ""

            ' Next(1, 5) returns 1 to 4 because the upper bound is exclusive.
            Select Case Rnd.Next(1, 5)

                Case 1
                    Descrizione = "Ristrutturazione n° "
                Case 2
                    Descrizione = "Commessa n° "
                Case 3
                    Descrizione = "Lavorazione n° "
                Case 4
                    Descrizione = "Appalto n° "
                Case 5
                    Descrizione = "Matrimonio n° "
            End Select

            g_Comando = "INSERT INTO TabellaCommesse (Codice, Descrizione, Annotazioni, Attiva) "
            g_Comando += "VALUES ("

            ' The code and the description both use the index padded to four digits. For example,
            ' index 7 with value 2 gives code '0007' and description 'Commessa n° 0007'.
            g_Comando += "'" & ConvertiInStringa(Format(IndiceRiferimento, "0000")) & "', "
            g_Comando += "'" & ConvertiInStringa(Descrizione & Format(IndiceRiferimento, "0000")) & "', "
            g_Comando += "'', "
            g_Comando += "1 "
            g_Comando += ")"

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()

            Comando.Dispose()

        Next

        Application.DoEvents()
        ' Pauses for three seconds after pumping pending UI messages, before the inventory form is
        ' driven.
        Threading.Thread.Sleep(3000)

        Dim MagazzinoRiferimento As Integer
        ' The loop runs once, for warehouse 3, which becomes code "03" through the "0" prefix.
        For MagazzinoRiferimento = 3 To 3
            F_Inventario.Show()
            F_Inventario.PrezzoDaListino.Checked = True


            F_Inventario.DataRiferimentoInventario.Text = DataRiferimento
            F_Inventario.DataInventario.Text = DataRiferimento

            F_Inventario.CodiceMagazzino.Text = "0" & MagazzinoRiferimento
            ' The form's own handlers are called directly with placeholder arguments, in order:
            ' save, realign, new. The line quantities are set between the save and the
            ' realignment.
            F_Inventario.SalvaInventario_Click("", AcceptButton)

            Dim Reader As OleDbDataReader
            ' Indice > 0 selects every row in TabellaRigheInventario, not only the lines of the
            ' inventory just saved.
            g_Comando = "Select Indice FROM TabellaRigheInventario where indice > 0 "

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Reader = Comando.ExecuteReader()

            Randomize()
            Rnd = New System.Random

            If Reader.HasRows Then

                Do While Reader.Read()

                    g_Comando = "UPDATE TabellaRigheInventario SET "
                    ' Next(10, 35) gives a quantity from 10 to 34.
                    g_Comando += "QtaEffettiva = " & CStr(Rnd.Next(10, 35)) & " "
                    g_Comando += "WHERE Indice = " & Reader("Indice") & " "

                    ComandoUpdate.CommandText = g_Comando
                    ComandoUpdate.Connection = ConnessioneDB
                    ComandoUpdate.ExecuteNonQuery()

                    ComandoUpdate.Dispose()

                Loop
            End If
            Reader.Close()

            F_Inventario.AggiornaGriglia()

            ' The flag is set only around RiallineaMagazzino_Click, to turn off its confirmation
            ' message for this automatic run, and it is cleared straight after.
            g_NonVisualizzareMessaggioConfermaRiallineamentoInventario = True
            F_Inventario.RiallineaMagazzino_Click("", AcceptButton)
            g_NonVisualizzareMessaggioConfermaRiallineamentoInventario = False

            F_Inventario.NuovoInventario_Click("", AcceptButton)

            F_Inventario.Close()

            Application.DoEvents()
            Threading.Thread.Sleep(3000)
            Application.DoEvents()

        Next


    End Sub


End Class
