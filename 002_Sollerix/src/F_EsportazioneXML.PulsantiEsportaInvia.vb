' Exports the current electronic invoice to XML, either to a file the user picks or into a
' temporary folder from which a separate form sends it. Both handlers run the same checks first:
' activation, field validation through ControllaCampi, then error collection through
' ControllaErrori, with a confirmation prompt if Messaggi is not blank. Next a send progressive is
' assigned through InserisciModificaCancellaProgressivo, and the target path is built from
' NomeFileBlocco01–03 into the shared g_NomeFileFatturaElettronicaPADaEsportare.
' EsportaXMLSemplificato writes that path when FormatoTrasmissione is "FSM10", and EsportaXML
' writes it otherwise. ErroreCreazioneXML is checked after the export to decide whether to
' continue, and the send path puts the earlier progressive back when sending does not succeed.
Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    Private Sub Esporta_Click(sender As Object, e As System.EventArgs) Handles Esporta.Click
        If g_Attivato = False Then
            ' The licence form is closed before ShowDialog because ShowDialog fails on a form that
            ' is already visible; nothing is exported until activation.
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If ControllaCampi() = False Then
            Exit Sub
        End If

        ControllaErrori()

        If Trim(Messaggi.Text) <> "" Then
            ' DefaultButton2 makes "No" the default, so pressing Enter cancels the export.
            If MsgBox("Attenzione sono presenti errori nella fattura elettronica, procedere ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        End If
        '*******************************************
        If Trim(ProgressivoInvioTrasmissione.Text) = "" Then
            '---Inserisce Progressivo Invio fattura---
            ProgressivoInvioTrasmissione.Text = TrovaNuovoProgressivoFE()
            ' A progressive is created only when the field is empty, and the same value is passed
            ' as both key and new value. The description joins number and series with no space:
            ' "Fattura", "12", "A" gives "Fattura n° 12A del " followed by the date text.
            InserisciModificaCancellaProgressivo("Inserisci", ProgressivoInvioTrasmissione.Text, Val(F_Documenti.Indice.Text), ProgressivoInvioTrasmissione.Text, F_Documenti.TipoDocumento.Text & " n° " & F_Documenti.NumeroDocumento.Text & F_Documenti.SerieDocumento.Text & " del " & F_Documenti.DataDocumento.Text)
            '-----------------


        End If
        ' The default name joins the three blocks, for example "IT", "01234567890" and "00001"
        ' give "IT01234567890_00001.xml"; the dialog may replace it with a full path.
        g_NomeFileFatturaElettronicaPADaEsportare = NomeFileBlocco01.Text & NomeFileBlocco02.Text & "_" & NomeFileBlocco03.Text & ".xml"

        ' Shared flag: false for saving to a file, set true by the send handler.
        InvioTramiteWebService = False
        'apre dialog salvataggio
        Dim ExportFile As New SaveFileDialog
        'imposta file di salvataggio
        ExportFile.InitialDirectory = PercorsoFile.Text
        ' CreatePrompt asks the user before a file that does not exist yet is created.
        ExportFile.CreatePrompt = True
        ExportFile.FileName = g_NomeFileFatturaElettronicaPADaEsportare
        ExportFile.Filter = " File XML (*.xml)|*.xml"
        If ExportFile.ShowDialog() = DialogResult.OK Then
            g_NomeFileFatturaElettronicaPADaEsportare = ExportFile.FileName
        Else
            ' Cancelling here leaves in place any progressive already inserted above.
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Errors while updating the stylesheet in the target folder are ignored so they cannot
        ' block the export; On Error GoTo 0 restores normal handling before the XML is written.
        On Error Resume Next
        Select Case FormatoTrasmissione.Text
            Case "FPA12"
                AggiornaCSSPerVisualizzazioneXML(System.IO.Path.GetDirectoryName(g_NomeFileFatturaElettronicaPADaEsportare), "FatturaPA")
            Case "FPR12"
                AggiornaCSSPerVisualizzazioneXML(System.IO.Path.GetDirectoryName(g_NomeFileFatturaElettronicaPADaEsportare), "FatturaPR")
            Case "FSM10"
                AggiornaCSSPerVisualizzazioneXML(System.IO.Path.GetDirectoryName(g_NomeFileFatturaElettronicaPADaEsportare), "FatturaSemplificata")
            ' Formats not listed use the FatturaPR stylesheet, the same as FPR12.
            Case Else
                AggiornaCSSPerVisualizzazioneXML(System.IO.Path.GetDirectoryName(g_NomeFileFatturaElettronicaPADaEsportare), "FatturaPR")
        End Select
        On Error GoTo 0
        Me.Cursor = Cursors.WaitCursor
        'Crea l'XML da fatture
        If FormatoTrasmissione.Text = "FSM10" Then
            EsportaXMLSemplificato(g_NomeFileFatturaElettronicaPADaEsportare)
        Else
            EsportaXML(g_NomeFileFatturaElettronicaPADaEsportare)
        End If

        Me.Cursor = Cursors.Default

        ' On a creation error the form stays open, with no log entry or message.
        If ErroreCreazioneXML = True Then
            Exit Sub
        End If

        '---Scrittura xls LOG---
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Esportazione in XML del documento (" & F_Documenti.TipoDocumento.Text & " N° " & F_Documenti.NumeroDocumento.Text & " " & F_Documenti.SerieDocumento.Text & " del " & F_Documenti.DataDocumento.Text & ")", False)
        End If
        '-----------------

        MsgBox("Esportazione Effettuata!" & vbCr & "(è consigliato controllare il contenuto del file esportato)", MsgBoxStyle.Information)
        ' Process.Start on the .xml path opens it with the program Windows associates with that
        ' extension.
        If MsgBox("Aprire il file creato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then System.Diagnostics.Process.Start(g_NomeFileFatturaElettronicaPADaEsportare)
        Me.Close()



    End Sub

    Private Sub Invia_Click(sender As Object, e As System.EventArgs)

        If g_Attivato = False Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub

        End If

        ' Only the send path checks web-service maintenance.
        If g_WebServiceInManutenzione <> False Then
            MsgBox(g_DicituraManutenzioneWebService, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If ControllaCampi() = False Then
            Exit Sub
        End If

        ' Holds the value to restore if sending fails; it stays "" when a brand-new progressive is
        ' inserted.
        Dim ProgressivoPrecedente As String = ""

        ControllaErrori()

        If Trim(Messaggi.Text) <> "" Then
            If MsgBox("Attenzione sono presenti errori nella fattura elettronica, procedere ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        End If

        InvioTramiteWebService = True

        'Controlla/crea Cartella file da inviare
        If (System.IO.Directory.Exists(g_PercorsoCartella2CSolFileDaInviareTemp) = False) Then
            System.IO.Directory.CreateDirectory(g_PercorsoCartella2CSolFileDaInviareTemp)
        End If

        ' Three cases: no progressive yet inserts a new one; a previously sent one gets a fresh
        ' number replacing it; otherwise the current field value replaces the document's stored
        ' progressive.
        If Trim(F_Documenti.LabelProgressivoFE.Text) = "" Then
            '---Inserisce Progressivo Invio fattura---
            ProgressivoInvioTrasmissione.Text = TrovaNuovoProgressivoFE()
            InserisciModificaCancellaProgressivo("Inserisci", ProgressivoInvioTrasmissione.Text, Val(F_Documenti.Indice.Text), ProgressivoInvioTrasmissione.Text, F_Documenti.TipoDocumento.Text & " n° " & F_Documenti.NumeroDocumento.Text & F_Documenti.SerieDocumento.Text & " del " & F_Documenti.DataDocumento.Text)
            '-----------------
        Else
            If F_Documenti.LabelProgressivoInvioFEInviato.Text <> "" Then
                '----Modifica Progressivo Invio fattura---
                ProgressivoInvioTrasmissione.Text = TrovaNuovoProgressivoFE()
                ProgressivoPrecedente = Trim(F_Documenti.LabelProgressivoInvioFEInviato.Text)
                InserisciModificaCancellaProgressivo("Modifica", Trim(F_Documenti.LabelProgressivoFE.Text), Val(F_Documenti.Indice.Text), ProgressivoInvioTrasmissione.Text, F_Documenti.TipoDocumento.Text & " n° " & F_Documenti.NumeroDocumento.Text & F_Documenti.SerieDocumento.Text & " del " & F_Documenti.DataDocumento.Text)
                '-----------------
            Else
                'modifica progressivo inviofe di documento in progressivi generali
                ProgressivoPrecedente = Trim(F_Documenti.LabelProgressivoFE.Text)
                InserisciModificaCancellaProgressivo("Modifica", Trim(F_Documenti.LabelProgressivoFE.Text), Val(F_Documenti.Indice.Text), ProgressivoInvioTrasmissione.Text, F_Documenti.TipoDocumento.Text & " n° " & F_Documenti.NumeroDocumento.Text & F_Documenti.SerieDocumento.Text & " del " & F_Documenti.DataDocumento.Text)
                '-----------------
            End If
        End If

        ' The file name is the same as on the save path, but it is placed inside the temporary
        ' send folder, and any older copy is deleted first.
        g_NomeFileFatturaElettronicaPADaEsportare = g_PercorsoCartella2CSolFileDaInviareTemp & NomeFileBlocco01.Text & NomeFileBlocco02.Text & "_" & NomeFileBlocco03.Text & ".xml"

        If System.IO.File.Exists(g_NomeFileFatturaElettronicaPADaEsportare) = True Then
            System.IO.File.Delete(g_NomeFileFatturaElettronicaPADaEsportare)
        End If

        If ControllaCampi() = False Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        'Svuota eventuale cartella di invio e crea file
        CancellaContenutoCartella(g_PercorsoCartella2CSolFileDaInviareTemp)

        If FormatoTrasmissione.Text = "FSM10" Then
            EsportaXMLSemplificato(g_NomeFileFatturaElettronicaPADaEsportare)
        Else
            EsportaXML(g_NomeFileFatturaElettronicaPADaEsportare)
        End If


        ' Unlike the save path, a creation error closes this form.
        If ErroreCreazioneXML = True Then
            Me.Cursor = Cursors.Default
            Close()
            Exit Sub
        End If

        ' Tells the send form it was opened for a send.
        g_ChiChiamaFormInvio = "Invio"
        F_InviaFatturaXML2CSolution.ShowDialog()


        Me.Cursor = Cursors.WaitCursor

        ' After a failed send the record is switched back to ProgressivoPrecedente. After a
        ' success the progressive is recorded as sent, with empty value and description.
        If F_InviaFatturaXML2CSolution.InvioFEAvvenutoConSuccesso <> True Then
            InserisciModificaCancellaProgressivo("Modifica", Trim(ProgressivoInvioTrasmissione.Text), Val(F_Documenti.Indice.Text), ProgressivoPrecedente, F_Documenti.TipoDocumento.Text & " n° " & F_Documenti.NumeroDocumento.Text & F_Documenti.SerieDocumento.Text & " del " & F_Documenti.DataDocumento.Text)
        Else
            InserisciModificaCancellaProgressivo("InserisciProgressivoInviato", Trim(ProgressivoInvioTrasmissione.Text), Val(F_Documenti.Indice.Text), "", "")

        End If

        Me.Cursor = Cursors.Default
        Close()

    End Sub


End Class
