' Handles the numbering side of the document form: it shows or hides the series field, proposes
' the next document number, steps between saved documents, and fills dates and the self-invoice
' sender. Numbering is counted per calendar year of DataDocumento, either per document code or,
' when GruppoNumerazione has text, across every document type sharing that group through
' TabellaTipiDiDocumenti. ProponiNumeroDocumento, Avanti_Click and Indietro_Click all choose
' between these same two scopes. Every query is built in the shared g_Comando string, which each
' method overwrites, and runs on the shared ConnessioneDB. The navigation handlers load a record
' by calling PulisciCampi, setting Indice.Text and then calling CaricaDocumento, and they clear
' Modificato at the end.
Imports System.Data.OleDb
Imports ActiveReports
Imports System.Drawing.Printing
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json


Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports zxing
Imports Ionic.Zip
Imports System.Drawing.Drawing2D
Imports Microsoft.SqlServer.Server


Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Chooses what fills the payments area: the agent box when agents exist and the Agenti box is
    ''' ticked, otherwise only the empty placeholder box is switched on or off. GroupBoxAgente is
    ''' made visible here but never hidden.
    ''' </summary>
    Public Sub AggiornaSituazioneGroupBoxAgenti()    'Updates agents
        'Aggiorna Agenti
        If g_EsistenzaAgenti = True And Agenti.Checked = True Then
            ' The agent list is reloaded before the box is shown, so it reflects the current
            ' archive.
            CaricaAgenti()
            GroupBoxAgente.Visible = True
            GroupBoxVuotoPagamenti.Visible = False
            Agente.BackColor = g_ColoreAgente
        ElseIf DaTerzi.Checked = True Or (CreaCreditoDebito.Text = "" And Agenti.Checked = False) Then
            ' The placeholder is hidden for third-party documents, or when no credit/debit entry
            ' is being created and agents are off; every other case shows it.
            GroupBoxVuotoPagamenti.Visible = False
        Else
            GroupBoxVuotoPagamenti.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Proposes the sender for a self-invoice from the company's own configured data.
    ''' </summary>
    Public Sub ProponiAnagraficaPerAutoFattura() 'Proponi Mittente per Auto Fattura
        ' When the configured VAT number fails ControllaPIVA, only a new registry code is proposed
        ' and the name and address fields are left as they are.
        If ControllaPIVA(g_PartitaIvaInseritaInConfigurazioni) = False Then
            CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
        Else
            ' An existing registry record with the company's VAT number is reused and loaded; the
            ' lookup runs once for the test and again for the value.
            If TrovaCodiceAnagraficaDaPIva(g_PartitaIvaInseritaInConfigurazioni) <> "" Then
                CodiceAnagrafica.Text = TrovaCodiceAnagraficaDaPIva(g_PartitaIvaInseritaInConfigurazioni)
                CaricaDatiAnagrafica("Codice")
            Else
                CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
            End If

            ' These configuration values are written after CaricaDatiAnagrafica, so they overwrite
            ' whatever the loaded registry record put in the same fields.
            RagioneSociale.Text = TrovaDatiConfigurazioni("RagioneSociale")
            Indirizzo.Text = TrovaDatiConfigurazioni("Indirizzo")
            Cap.Text = TrovaDatiConfigurazioni("Cap")
            Comune.Text = TrovaDatiConfigurazioni("Comune")
            Provincia.Text = TrovaDatiConfigurazioni("Pr")
            PartitaIva.Text = TrovaDatiConfigurazioni("PartitaIva")
            Me.CodiceFiscale.Text = TrovaDatiConfigurazioni("CodiceFiscale")
            Stato.Text = TrovaDatiConfigurazioni("Stato")
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when a parameter row exists for the document code and its
    ''' DatiAccompagnatori column equals 1. Only the first matching row is read.
    ''' </summary>
    Public Function DatiAccompagatoriDocumento(ByVal CodiceDocumentoTMP As String) As Boolean
        Dim ComandoTMP As New OleDbCommand
        Dim LettoreTMP As OleDbDataReader

        g_Comando = " select DatiAccompagnatori from TabellaParametriDocumenti where CodiceDocumentoAssociato = '" & ConvertiInStringa(CodiceDocumentoTMP) & "' "

        ComandoTMP.CommandText = g_Comando

        ComandoTMP.Connection = ConnessioneDB


        LettoreTMP = ComandoTMP.ExecuteReader

        ' Starts as False, so a document code with no parameter row gives False.
        DatiAccompagatoriDocumento = False
        If LettoreTMP.HasRows = True Then
            LettoreTMP.Read()
            If LettoreTMP.Item("DatiAccompagnatori") = 1 Then
                DatiAccompagatoriDocumento = True
            Else
                DatiAccompagatoriDocumento = False
            End If
        End If
        LettoreTMP.Close()

    End Function


    ''' <summary>
    ''' Reads the series of the current document type and shows or hides the series field to match.
    ''' </summary>
    Public Sub CaricaSerie()    'Managing Series
        Dim ComandoTMP As New OleDbCommand
        Dim LettoreTMP As OleDbDataReader

        ' Cleared first, so a document code with no row in TabellaTipiDiDocumenti ends with an
        ' empty, hidden series.
        SerieDocumento.Text = ""
        g_Comando = "Select Serie FROM TabellaTipiDiDocumenti WHERE codice = '" & ConvertiInStringa(CodiceDocumento.Text) & "'"
        ComandoTMP.CommandText = g_Comando
        ComandoTMP.Connection = ConnessioneDB
        LettoreTMP = ComandoTMP.ExecuteReader

        If LettoreTMP.HasRows = True Then
            LettoreTMP.Read()
            SerieDocumento.Text = LettoreTMP.Item("Serie")
        End If

        ' An empty series hides the field, and the number box gets the freed width.
        If SerieDocumento.Text = "" Then
            MostraNascondiSerie("Nascondi")
        Else
            MostraNascondiSerie("Mostra")
        End If


        LettoreTMP.Close()
    End Sub

    ''' <summary>
    ''' Any value other than "Mostra" hides the series, including the "Nascondi" passed by
    ''' CaricaSerie.
    ''' </summary>
    Public Sub MostraNascondiSerie(ByVal CosaFare As String)    'Managing Series
        'cosafare: mostra, nasconde

        If CosaFare = "Mostra" Then
            ' With the series shown, the number box shrinks from 87 to 52 pixels, giving up 35
            ' pixels to the series field.
            NumeroDocumento.Width = 52
            Label5.Visible = True   'label serie
            SerieDocumento.Visible = True
        Else
            NumeroDocumento.Width = 87
            Label5.Visible = False   'label serie
            SerieDocumento.Visible = False
        End If

        ' Same positions as LabelNumeroDocumento_TextChanged: with the "Prot." caption the year
        ' suffix sits at 307, otherwise at 293.
        If LabelNumeroDocumento.Text = "Prot." Then
            LabelAnnoNumerazione.Left = 307
        Else
            LabelAnnoNumerazione.Left = 293
        End If
        ' The caption above the number box is kept as wide as the box itself.
        LabelNumeroDocumento.Width = NumeroDocumento.Width

    End Sub


    ''' <summary>
    ''' Together with the KeyPress handler below, this blocks keyboard edits of the series, so its
    ''' text is set by code such as CaricaSerie.
    ''' </summary>
    Private Sub SerieDocumento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerieDocumento.KeyDown
        e.Handled = True    'toglie impostazione dei carat. per serii documento
    End Sub

    Private Sub SerieDocumento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SerieDocumento.KeyPress
        e.Handled = True    'toglie impostazione dei carat. per serii documento
    End Sub

    ''' <summary>
    ''' Opens the calendar preset with the current date. An empty g_DataSelezionata after the dialog
    ''' leaves the date unchanged.
    ''' </summary>
    Private Sub DataDocumento_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataDocumento.DoubleClick
        ' Any error in this handler is skipped and execution continues with the next line, so the
        ' refresh calls below still run.
        On Error Resume Next

        g_DataSelezionata = DataDocumento.Text   'data attualmente inserita in data documento
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            DataDocumento.Text = g_DataSelezionata   'data attualmente inserita in data documento
        End If

        ' Enasarco and withholding data are refreshed after the date may have changed.
        AggiornaEnasarcoAnagrafica()
        AggiornaRitenutaAnagrafica()


        On Error GoTo 0
    End Sub

    Private Sub DataDocumento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataDocumento.KeyPress
        Dim tmpChar As Short

        tmpChar = Asc(e.KeyChar)
        If tmpChar = 13 Then e.Handled = True
        ' This assignment replaces the result of the line above. Only the character whose code
        ' is 13 (Enter) is swallowed.
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub

    ''' <summary>
    ''' Normalises the typed date. A value IsDateCris rejects becomes today's date, so the field
    ''' never stays invalid. This matters because ProponiNumeroDocumento and the navigation handlers
    ''' call DateValue on it.
    ''' </summary>
    Private Sub DataDocumento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataDocumento.LostFocus
        DataDocumento.Text = ConvertiInData(DataDocumento.Text)

        If IsDateCris(DataDocumento.Text) = False Then   'metto la data di oggi
            DataDocumento.Text = Now.Date
        End If
    End Sub

    ''' <summary>
    ''' Same calendar pattern as DataDocumento_DoubleClick, applied to the reference date.
    ''' </summary>
    Private Sub DataRiferimento_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRiferimento.DoubleClick
        On Error Resume Next

        g_DataSelezionata = DataRiferimento.Text   'data attualmente inserita nella data riferimento in prima nota 
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            DataRiferimento.Text = g_DataSelezionata   'data attualmente inserita in data documento
        End If

        If DaTerzi.Checked = True Then  'se metto dei dati da terzi, devo cambiare le scadenze rispetto a data rifer.
            If GrigliaScadenze.RowCount > 0 Then   'se 0 , allora vuol dire che sto facendo un documento da terzi e non ci sono ancora dati inseriti in riga documento
                CreaScadenze()
            End If

        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Unlike the document date, an invalid reference date is emptied rather than replaced with
    ''' today.
    ''' </summary>
    Private Sub DataRiferimento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRiferimento.LostFocus
        DataRiferimento.Text = ConvertiInData(DataRiferimento.Text)

        If IsDateCris(DataRiferimento.Text) = False Then
            DataRiferimento.Text = ""
        End If

        If DaTerzi.Checked = True Then  'se metto dei dati da terzi, devo cambiare le scadenze rispetto a data rifer.
            If GrigliaScadenze.RowCount > 0 Then   'se 0 , allora vuol dire che sto facendo un documento da terzi e non ci sono ancora dati inseriti in riga documento
                CreaScadenze()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Proposes the highest number already used in the scope and year, plus one, or "1" when there
    ''' is none. For example, if the year holds numbers 1 to 7 for this code, the descending order
    ''' returns 7 first and 8 is proposed. With a group, numbers of all document types in the group
    ''' count together.
    ''' </summary>
    Public Sub ProponiNumeroDocumento()
        Dim ComandoTMP As New OleDbCommand
        Dim LettoreTMP As OleDbDataReader

        'Se GruppoNumerazione è vuota allora proposta numerazione custom come ora , 
        'altrimenti cerco le fatture del gruppo

        If GruppoNumerazione.Text = "" Then
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti WHERE year(datevalue(DataDocumento)) = " & Year(DateValue(DataDocumento.Text)) & "  and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' order by NumeroDocumento desc"
        Else
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  WHERE TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazione.Text) & "' and year(datevalue(TabellaDocumenti.DataDocumento)) = " & Year(DateValue(DataDocumento.Text)) & "  order by TabellaDocumenti.NumeroDocumento desc"
        End If

        ' For the cloud archive the query text is translated for SQL Server before it runs.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)          'se stiamo su cloud allora traduco query per Sql

        ComandoTMP.CommandText = g_Comando
        ComandoTMP.Connection = ConnessioneDB
        LettoreTMP = ComandoTMP.ExecuteReader

        If LettoreTMP.HasRows = True Then
            LettoreTMP.Read()
            ' Only the first row, the highest number, is read, and the result of the addition is
            ' written into the text box.
            NumeroDocumento.Text = LettoreTMP.Item("NumeroDocumento") + 1
        Else
            NumeroDocumento.Text = "1"
        End If

        LettoreTMP.Close()
    End Sub

    ''' <summary>
    ''' Moves to the next number in the same scope and year. If there is none, it moves to the
    ''' lowest-numbered document of the following year. An unsaved document stops the move when
    ''' VerificaModificato returns False.
    ''' </summary>
    Private Sub Avanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Avanti.Click

        Dim ComandoTMPTmpAvanti As New OleDbCommand
        Dim LettoreTMPAvanti As OleDbDataReader
        Dim NumeroDocumentoTMP As Long
        Dim LettoreTMPAvantiPrimo As OleDbDataReader
        Dim LettoreTMPAvantiSecondo As OleDbDataReader
        Dim LettoreTMPAvantiUltimo As OleDbDataReader

        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        ' On the cloud archive, both arrow buttons are disabled and a wait cursor is shown while
        ' the queries run, and they are restored at the end.
        If g_ArchivioinCloud = True Then
            Me.Cursor = Cursors.WaitCursor
            Avanti.Enabled = False
            Indietro.Enabled = False
        End If


        ' This first query only checks whether any higher number exists in this scope and year.
        If GruppoNumerazione.Text = "" Then
            g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti where numerodocumento > " & Val(NumeroDocumento.Text) & "  and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' and year(datadocumento) = " & Year(DateValue(DataDocumento.Text)) & " order by numerodocumento "
        Else
            g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  where TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazione.Text) & "' and TabellaDocumenti.numerodocumento > " & Val(NumeroDocumento.Text) & "  and year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumento.Text)) & " order by TabellaDocumenti.numerodocumento "
        End If
        ComandoTMPTmpAvanti.CommandText = g_Comando
        ComandoTMPTmpAvanti.Connection = ConnessioneDB
        LettoreTMPAvantiPrimo = ComandoTMPTmpAvanti.ExecuteReader
        If LettoreTMPAvantiPrimo.HasRows = True Then
            LettoreTMPAvantiPrimo.Close()
            ' Steps by exactly one, not to the next existing number. For example, with saved
            ' numbers 3 and 5, a click from 3 goes to 4.
            NumeroDocumento.Text = Val(NumeroDocumento.Text) + 1
            NumeroDocumentoTMP = Val(NumeroDocumento.Text)

            If GruppoNumerazione.Text = "" Then
                g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti where numerodocumento = " & Val(NumeroDocumento.Text) & "  and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' and year(datadocumento) = " & Year(DateValue(DataDocumento.Text)) & " "
            Else
                g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  where TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazione.Text) & "' and TabellaDocumenti.numerodocumento = " & Val(NumeroDocumento.Text) & "  and year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumento.Text)) & " "
            End If
            ComandoTMPTmpAvanti.CommandText = g_Comando
            ComandoTMPTmpAvanti.Connection = ConnessioneDB
            LettoreTMPAvantiSecondo = ComandoTMPTmpAvanti.ExecuteReader
            If LettoreTMPAvantiSecondo.HasRows = True Then
                LettoreTMPAvantiSecondo.Read()
                PulisciCampi()
                Indice.Text = LettoreTMPAvantiSecondo.Item("IndiceTMP")
                CaricaDocumento()
            Else
                PulisciCampi()
                ' A gap in the numbering gives a blank form showing the stepped number. It is
                ' restored from NumeroDocumentoTMP after PulisciCampi. In the example, the next
                ' click from 4 then loads 5.
                NumeroDocumento.Text = NumeroDocumentoTMP
            End If
            LettoreTMPAvantiSecondo.Close()
        Else
            LettoreTMPAvantiPrimo.Close()

            If GruppoNumerazione.Text = "" Then
                ' With no higher number this year, the search moves to the year after the current
                ' document date.
                g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti where CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' and year(datadocumento) = " & Year(DateValue(DataDocumento.Text)) + 1 & " "
            Else
                g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  where TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazione.Text) & "' and year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumento.Text)) + 1 & " "
            End If

            ComandoTMPTmpAvanti.CommandText = g_Comando
            ComandoTMPTmpAvanti.Connection = ConnessioneDB
            LettoreTMPAvantiUltimo = ComandoTMPTmpAvanti.ExecuteReader
            If LettoreTMPAvantiUltimo.HasRows = True Then
                ' The existence check is repeated with an ordering so the first row read is the
                ' lowest number of the next year.
                If GruppoNumerazione.Text = "" Then
                    g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti where CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' and year(datadocumento) = " & Year(DateValue(DataDocumento.Text)) + 1 & " order by numerodocumento"
                Else
                    g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  where TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazione.Text) & "' and year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumento.Text)) + 1 & " order by TabellaDocumenti.numerodocumento "
                End If
                LettoreTMPAvantiUltimo.Close()
                ComandoTMPTmpAvanti.CommandText = g_Comando
                ComandoTMPTmpAvanti.Connection = ConnessioneDB
                LettoreTMPAvanti = ComandoTMPTmpAvanti.ExecuteReader
                If LettoreTMPAvanti.HasRows = True Then
                    LettoreTMPAvanti.Read()
                    PulisciCampi()
                    Indice.Text = LettoreTMPAvanti.Item("IndiceTMP")
                    CaricaDocumento()
                End If
                LettoreTMPAvanti.Close()
            Else
                ' When the next year is empty too, the form is left as it was.
                LettoreTMPAvantiUltimo.Close()
            End If
        End If

        If g_ArchivioinCloud = True Then
            Me.Cursor = Cursors.Default
            Avanti.Enabled = True
            Indietro.Enabled = True
        End If


        ' Cleared so the loaded or blank form does not count as edited on the next move.
        Modificato = False
    End Sub

    ''' <summary>
    ''' Mirror of Avanti_Click. It steps down by one within the scope and year, and below the lowest
    ''' number it jumps to the highest-numbered document of the previous year.
    ''' </summary>
    Private Sub Indietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indietro.Click

        Dim ComandoTMPTmpAvanti As New OleDbCommand
        Dim LettoreTMPAvanti As OleDbDataReader
        Dim NumeroDocumentoTMP As Long
        Dim LettoreTMPAvantiPrimo As OleDbDataReader
        Dim LettoreTMPAvantiSecondo As OleDbDataReader
        Dim LettoreTMPAvantiUltimo As OleDbDataReader

        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        If g_ArchivioinCloud = True Then
            Me.Cursor = Cursors.WaitCursor
            Avanti.Enabled = False
            Indietro.Enabled = False
        End If


        If GruppoNumerazione.Text = "" Then
            g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti where numerodocumento < " & Val(NumeroDocumento.Text) & "  and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' and year(datadocumento) = " & Year(DateValue(DataDocumento.Text)) & " order by numerodocumento "
        Else
            g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  where TabellaDocumenti.numerodocumento < " & Val(NumeroDocumento.Text) & " and TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazione.Text) & "' and year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumento.Text)) & " order by TabellaDocumenti.numerodocumento "
        End If
        ComandoTMPTmpAvanti.CommandText = g_Comando
        ComandoTMPTmpAvanti.Connection = ConnessioneDB
        LettoreTMPAvantiPrimo = ComandoTMPTmpAvanti.ExecuteReader
        If LettoreTMPAvantiPrimo.HasRows = True Then
            LettoreTMPAvantiPrimo.Close()
            ' Steps by exactly one. A missing number gives a blank form showing that number, as in
            ' Avanti_Click.
            NumeroDocumento.Text = Val(NumeroDocumento.Text) - 1
            NumeroDocumentoTMP = Val(NumeroDocumento.Text)

            If GruppoNumerazione.Text = "" Then
                g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti where numerodocumento = " & Val(NumeroDocumento.Text) & "  and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' and year(datadocumento) = " & Year(DateValue(DataDocumento.Text)) & " "
            Else
                g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  where TabellaDocumenti.numerodocumento = " & Val(NumeroDocumento.Text) & " and TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazione.Text) & "' and year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumento.Text)) & " "
            End If

            ComandoTMPTmpAvanti.CommandText = g_Comando
            ComandoTMPTmpAvanti.Connection = ConnessioneDB
            LettoreTMPAvantiSecondo = ComandoTMPTmpAvanti.ExecuteReader
            If LettoreTMPAvantiSecondo.HasRows = True Then
                LettoreTMPAvantiSecondo.Read()
                PulisciCampi()
                Indice.Text = LettoreTMPAvantiSecondo.Item("IndiceTMP")
                CaricaDocumento()
            Else
                PulisciCampi()
                NumeroDocumento.Text = NumeroDocumentoTMP
            End If
            LettoreTMPAvantiSecondo.Close()
        Else
            LettoreTMPAvantiPrimo.Close()


            If GruppoNumerazione.Text = "" Then
                ' With nothing lower this year, the search moves to the year before the current
                ' document date.
                g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti where CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' and year(datadocumento) = " & Year(DateValue(DataDocumento.Text)) - 1 & " "
            Else
                g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  where TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazione.Text) & "' and year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumento.Text)) - 1 & " "
            End If


            ComandoTMPTmpAvanti.CommandText = g_Comando
            ComandoTMPTmpAvanti.Connection = ConnessioneDB
            LettoreTMPAvantiUltimo = ComandoTMPTmpAvanti.ExecuteReader
            If LettoreTMPAvantiUltimo.HasRows = True Then

                If GruppoNumerazione.Text = "" Then
                    ' The descending order makes the first row read the highest number of the
                    ' previous year. For example, from number 1 of 2024 it loads the last document
                    ' of 2023.
                    g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti where CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' and year(datadocumento) = " & Year(DateValue(DataDocumento.Text)) - 1 & " order by numerodocumento desc"
                Else
                    g_Comando = " select TabellaDocumenti.Indice as IndiceTMP from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  where TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazione.Text) & "' and year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumento.Text)) - 1 & " order by TabellaDocumenti.numerodocumento desc"
                End If


                LettoreTMPAvantiUltimo.Close()
                ComandoTMPTmpAvanti.CommandText = g_Comando
                ComandoTMPTmpAvanti.Connection = ConnessioneDB
                LettoreTMPAvanti = ComandoTMPTmpAvanti.ExecuteReader
                If LettoreTMPAvanti.HasRows = True Then
                    LettoreTMPAvanti.Read()
                    PulisciCampi()
                    Indice.Text = LettoreTMPAvanti.Item("IndiceTMP")
                    CaricaDocumento()
                End If
                LettoreTMPAvanti.Close()
            Else
                LettoreTMPAvantiUltimo.Close()
            End If
        End If
        ' Restores the cursor and the arrow buttons disabled at the start.
        If g_ArchivioinCloud = True Then
            Me.Cursor = Cursors.Default
            Avanti.Enabled = True
            Indietro.Enabled = True
        End If


        Modificato = False
    End Sub

    ''' <summary>
    ''' Sets the year suffix shown after the document number (for example "/2024"), taken from the
    ''' document date; Trasforma appends it to the numbers it shows.
    ''' </summary>
    Public Sub AggiornaLabelAnnoNumerazione()
        ' An invalid date gives an empty suffix instead of letting DateValue fail.
        If IsDateCris(DataDocumento.Text) Then
            LabelAnnoNumerazione.Text = "/" & Year(DateValue(DataDocumento.Text))
        Else
            LabelAnnoNumerazione.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Keeps the year suffix placed beside the number caption whenever the caption changes. The
    ''' "Prot." caption puts it 14 pixels further right.
    ''' </summary>
    Private Sub LabelNumeroDocumento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelNumeroDocumento.TextChanged
        If LabelNumeroDocumento.Text = "Prot." Then
            LabelAnnoNumerazione.Left = 307
        Else
            LabelAnnoNumerazione.Left = 293
        End If
    End Sub

End Class
