' Turns the document loaded in the form into a new document of the type, series, number and date
' chosen in the transform panel, then saves it through SalvaDocumento_Click. Trasforma_Click
' validates the input, asks for confirmation and can mark the source record as invoiced in
' TabellaDocumenti. It then links the new document to the source and overwrites the header fields
' in place. Next it reloads the document parameters and converts row prices when the VAT-included
' setting differs. CliccatoTrasformaDocumentoIn is raised while this runs and lowered at the end,
' and ChiudiGeneraDocumento_Click only hides the panel again.
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

#Region "Trasforma Documento"

    Public Sub Trasforma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trasforma.Click
        Dim Comando As New OleDb.OleDbCommand
        Dim Comando2 As New OleDb.OleDbCommand

        Dim CodiceFiscaleTemp As String
        Dim Interrogazione2 As String
        Dim PartitaIvaTemp As String
        Dim IndiceRow As Integer

        ' Val returns 0 for empty or non-numeric text, so "", "abc" and "0" are all rejected here.
        If Val(NumeroDocumentoTrasforma.Text) = 0 Then
            MsgBox("Attenzione, inserire il numero del documento da creare!", MsgBoxStyle.Critical)
            Return
        End If
        If Not IsDateCris(DataDocumentoTrasforma.Text) Then
            MsgBox("Attenzione, inserire correttamente la data del documento da creare!", MsgBoxStyle.Critical)
            Return
        End If

        'se è già presente un documento come quello che si deve creare devo uscire subito
        If EsistenzaDocumentoDaCreareInTrasformazione() = True Then
            ' The duplicate check comes before any field or database change, so leaving here keeps
            ' both the form and TabellaDocumenti as they were.
            Return
        End If

        ' Raised before the confirmation prompt and set back to False near the end of the method.
        CliccatoTrasformaDocumentoIn = True

        ' The prompt is skipped when the global setting is on. The four messages differ only in
        ' whether the year label and the series are appended, e.g. number 12 with series "A" and
        ' no visible year label gives "... N° 12 A ?".
        If Not g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti Then
            If LabelAnnoNumerazione.Visible = True Then
                If SerieDocumentoTrasforma.Text <> "" Then
                    If MsgBox("Creare il documento " & TipoDocumentoTrasforma.Text & " N° " & NumeroDocumentoTrasforma.Text & LabelAnnoNumerazione.Text & " " & SerieDocumentoTrasforma.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Return
                    End If
                Else
                    If MsgBox("Creare il documento " & TipoDocumentoTrasforma.Text & " N° " & NumeroDocumentoTrasforma.Text & LabelAnnoNumerazione.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Return
                    End If
                End If
            Else
                If SerieDocumentoTrasforma.Text <> "" Then
                    If MsgBox("Creare il documento " & TipoDocumentoTrasforma.Text & " N° " & NumeroDocumentoTrasforma.Text & " " & SerieDocumentoTrasforma.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Return
                    End If
                Else
                    If MsgBox("Creare il documento " & TipoDocumentoTrasforma.Text & " N° " & NumeroDocumentoTrasforma.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Return
                    End If
                End If
            End If
        End If

        ' Both VAT-included values are captured now, before the target document's parameters are
        ' applied below. The first comes from the stored setting for the target code, and the
        ' second is the checkbox state of the source document.
        Dim IvaInclusaCodiceDocumentoSelezionatoDocumento As Boolean = Converti10(LeggiVarInteger("F_Documenti_IvaInclusa_" & CodiceDocumentoTrasforma.Text))
        Dim IvaInclusaDaTrasformare As Boolean = IvaInclusa.Checked
        ' Runs before Indice is cleared on the next lines, because the UPDATE uses the source
        ' record's index.
        If ImpostaComeFatturato.Visible = True And ImpostaComeFatturato.Checked = True Then
            Interrogazione2 = "UPDATE TabellaDocumenti SET Fatturato = 1 WHERE Indice = " & Val(Indice.Text) & " "
            Comando2.CommandText = Interrogazione2
            Comando2.Connection = ConnessioneDB
            Comando2.ExecuteNonQuery()
            Comando2.Dispose()
        End If
        Indice.Text = ""

        ' For own documents whose code changes, the source's type, number (with year label and
        ' series when present) and date are copied into the reference fields and added through
        ' InserisciRiferimento_Click. A transform to the same code adds no reference.
        If DaTerzi.Checked = False Then
            If CodiceDocumento.Text <> CodiceDocumentoTrasforma.Text Then
                If SerieDocumento.Text <> "" Then
                    RiferimentoDocumento.Text = TipoDocumento.Text
                    If LabelAnnoNumerazione.Visible = True Then
                        NumeroDocumentoRiferimento.Text = NumeroDocumento.Text & LabelAnnoNumerazione.Text & " " & SerieDocumento.Text
                    Else
                        NumeroDocumentoRiferimento.Text = NumeroDocumento.Text & " " & SerieDocumento.Text
                    End If
                    DataDocumentoRiferimento.Text = DataDocumento.Text
                Else
                    RiferimentoDocumento.Text = TipoDocumento.Text
                    If LabelAnnoNumerazione.Visible = True Then
                        NumeroDocumentoRiferimento.Text = NumeroDocumento.Text & LabelAnnoNumerazione.Text
                    Else
                        NumeroDocumentoRiferimento.Text = NumeroDocumento.Text
                    End If
                    DataDocumentoRiferimento.Text = DataDocumento.Text
                End If
                InserisciRiferimento_Click("", AcceptButton)
            End If
        Else
            ' For third-party documents a row is put at the top of the reference grid instead,
            ' holding the target tipologia, the fixed text "XXX" and the new date in short date
            ' format.
            DimensionaGrigliaRiferimenti()
            GrigliaRiferimenti.Rows.Insert(0, 1)

            GrigliaRiferimenti.Rows(0).Cells(1).Value = Val(Indice.Text)
            GrigliaRiferimenti.Rows(0).Cells(3).Value = TrovaParametriDocumento(CodiceDocumentoTrasforma.Text, "Tipologia")
            GrigliaRiferimenti.Rows(0).Cells(4).Value = "XXX"
            GrigliaRiferimenti.Rows(0).Cells(5).Value = FormatDateTime(DateValue(DataDocumentoTrasforma.Text), 2)
        End If
        ' When the simplified e-invoice choice changes, fiscal code and VAT number are kept in
        ' temporaries across PulisciCampiAnagrafica. They are then written into the other pair of
        ' fields, from main to simplified or back.
        If TipoFatturaElettronicaSemplificata.Checked <> TipoFatturaElettronicaSemplificataTrasforma.Checked Then
            If TipoFatturaElettronicaSemplificataTrasforma.Checked = True Then
                PartitaIvaTemp = PartitaIva.Text
                CodiceFiscaleTemp = Me.CodiceFiscale.Text
                PulisciCampiAnagrafica()
                CodiceFiscaleFatturaSemplificata.Text = CodiceFiscaleTemp
                PartitaIvaFatturaSemplificata.Text = PartitaIvaTemp
            Else
                CodiceFiscaleTemp = CodiceFiscaleFatturaSemplificata.Text
                PartitaIvaTemp = PartitaIvaFatturaSemplificata.Text
                PulisciCampiAnagrafica()
                Me.CodiceFiscale.Text = CodiceFiscaleTemp
                PartitaIva.Text = PartitaIvaTemp
            End If
        End If
        ' The flag is set only while the header fields are overwritten with the target values and
        ' is reset right after.
        NonFareSelectChangeTipoDocumento = True
        CodiceDocumento.Text = CodiceDocumentoTrasforma.Text
        TipoDocumento.Text = TipoDocumentoTrasforma.Text
        SerieDocumento.Text = SerieDocumentoTrasforma.Text
        NumeroDocumento.Text = NumeroDocumentoTrasforma.Text
        DataDocumento.Text = DataDocumentoTrasforma.Text
        ' The e-invoice progressive label is emptied so the new document does not show the
        ' source's value.
        LabelProgressivoFE.Text = ""
        NonFareSelectChangeTipoDocumento = False

        ControllaCampiMovimentazioneMagazzino()

        ' Data source, rows and columns are all reset before DimensionaGrigliaScadenze rebuilds
        ' the grid.
        GrigliaScadenze.DataSource = Nothing
        GrigliaScadenze.RowCount = 0
        GrigliaScadenze.ColumnCount = 0
        DimensionaGrigliaScadenze()

        ' The self-invoice check reads the parameter label as it stands at this point, before
        ' SettaParametriDocumento runs. The counterpart is cleared and then proposed again.
        If TipologiaParametriDocumento.Text = "Autofattura" Then
            'deve azzerare tutto il codice del cliente è prefissato
            PulisciCampiAnagrafica()

            ProponiAnagraficaPerAutoFattura()

        End If

        SettaParametriDocumento()
        CaricaTipoDocumento()
        CaricaSerie()

        If GroupBoxAgente.Visible = True Then
            DimensionaGrigliaRighe()
            CaricaAgenteAssociatoAnagrafica()
        End If

        ' Prices are converted only when the two VAT settings differ. The loop stops at RowCount -
        ' 2, leaving out the last grid row. Column 4 holds the unit price, and column 9 holds the
        ' VAT code whose rate is used. Empty prices are left alone, and each converted row gets
        ' its total recomputed.
        If IvaInclusaCodiceDocumentoSelezionatoDocumento <> IvaInclusaDaTrasformare Then
            For IndiceRow = 0 To Righe.RowCount - 2
                If IvaInclusaCodiceDocumentoSelezionatoDocumento = False And IvaInclusaDaTrasformare = True Then
                    If Righe.Rows(IndiceRow).Cells(4).FormattedValue <> "" Then
                        Righe.Rows(IndiceRow).Cells(4).Value = FormatNumber(TrovaValoreSenzaIva(ConvertiInNumero(Righe.Rows(IndiceRow).Cells(4).Value), TrovaValoreCodiceIva(Righe.Rows(IndiceRow).Cells(9).FormattedValue)), DecimaliPrezzoDocumento)
                        Righe.Rows(IndiceRow).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(IndiceRow), g_DecimaliValuta)
                    End If
                End If
                If IvaInclusaCodiceDocumentoSelezionatoDocumento = True And IvaInclusaDaTrasformare = False Then
                    If Righe.Rows(IndiceRow).Cells(4).FormattedValue <> "" Then
                        Righe.Rows(IndiceRow).Cells(4).Value = FormatNumber(TrovaValoreConIva(ConvertiInNumero(Righe.Rows(IndiceRow).Cells(4).Value), TrovaValoreCodiceIva(Righe.Rows(IndiceRow).Cells(9).FormattedValue)), DecimaliPrezzoDocumento)
                        Righe.Rows(IndiceRow).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(IndiceRow), g_DecimaliValuta)
                    End If
                End If
            Next

            ' Document totals are recalculated once, after every row has been converted.
            CalcolaTotali()

        End If

        ' Manual due dates are switched off and the payment cleared, so the saved document does
        ' not keep the source's schedule.
        If UtilizzaScadenzeManuali.Checked = True Then
            UtilizzaScadenzeManuali.Checked = False
            Pagamento.Text = ""
        End If

        ' The new document starts as not invoiced before it is saved.
        Fatturato.Checked = False
        SalvaDocumento_Click("", AcceptButton)

        GrigliaScadenze.ClearSelection()

        ' Focus goes to the field the user most likely fills next: the VAT number or fiscal code
        ' of the simplified invoice holder, or the company name. The caret is placed after the
        ' existing text.
        If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
            If PredefinitoPartitaIva.Checked Then
                PartitaIvaFatturaSemplificata.Focus()
                PartitaIvaFatturaSemplificata.SelectionStart = PartitaIvaFatturaSemplificata.Text.Length
            Else
                CodiceFiscaleFatturaSemplificata.Focus()
                CodiceFiscaleFatturaSemplificata.SelectionStart = CodiceFiscaleFatturaSemplificata.Text.Length
            End If
        Else
            RagioneSociale.Focus()
        End If

        DimensionaGrigliaRighe()

        ' Lowered only after the save and the regrid, so everything above runs with the flag set.
        CliccatoTrasformaDocumentoIn = False

        GroupBoxTrasformaIn.Visible = False

    End Sub

    ''' <summary>
    ''' Closes the transform panel without changes and shows the options button again.
    ''' </summary>
    Private Sub ChiudiGeneraDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChiudiGeneraDocumento.Click
        GroupBoxTrasformaIn.Visible = False
        VisualizzaOpzioniDocumento.Visible = True
    End Sub

    Private Sub TabControlTotaliVari_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)

    End Sub

#End Region

End Class
