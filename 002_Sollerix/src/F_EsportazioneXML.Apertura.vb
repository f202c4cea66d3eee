' Prepares the XML export form when it opens. It sets the title from the active database and
' decides whether the document is a third-party invoice. It then sizes the reference grids, loads
' data, and enables or clears fields according to options on F_Documenti. During loading,
' NonEseguireVerificaPulsanteAssociazioni stays True so that AbilitaDisabilitaPulsanteAssociazioni
' returns at once; the flag is then cleared and the check runs once. Helper methods fill the
' cessionario's stabile organizzazione fields from TabellaAnagrafiche and switch the name fields
' between the company and person layouts.
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates

Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    Private Sub F_EsportazioneXML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        Me.Text = "Sollerix    -    Esportazione XML"

        ' The title suffix depends on the database type: Access shows the database file name
        ' without extension (g_DBNome "Rossi.mdb" gives Azienda: "Rossi"), SQLServerLocale shows
        ' the database name, and any other type adds nothing.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text + "    -    Azienda: " + Chr(34) + IO.Path.GetFileNameWithoutExtension(g_DBNome) + Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text + "    -    Azienda: " + Chr(34) + g_NomeDatabaseSQLLocale + Chr(34)
            Case Else
        End Select

        GrigliaErrori.DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular)
        GrigliaErrori.DefaultCellStyle.ForeColor = Color.DimGray
        GrigliaErrori.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True

        ' Keeps AbilitaDisabilitaPulsanteAssociazioni inert while the grids are dimensioned and
        ' filled below; the flag is reset to False just before the explicit call further down.
        NonEseguireVerificaPulsanteAssociazioni = True

        InvioTramiteWebService = False
        ErroreCreazioneXML = False

        ' The comparison is exact and case-sensitive on the text of the parameters combo in
        ' F_Documenti.
        If F_Documenti.TipologiaParametriDocumento.Text = "Fattura Conto Terzi" Then
            FatturaContoTerzi = True

        Else
            FatturaContoTerzi = False

        End If

        ' GroupBox2 and GroupBox18 stay disabled for the rest of loading, while GroupBox10 and
        ' GroupBox13 are set again in the semplificata branch below.
        If FatturaContoTerzi Then
            GroupBox2.Enabled = False
            GroupBox13.Enabled = False
            GroupBox18.Enabled = False
            GroupBox10.Enabled = False
        End If

        ' All six grids are dimensioned before any data is loaded or any invoice reference is
        ' inserted automatically.
        DimensionaGrigliaDDT()
        DimensionaGrigliaOrdini()
        DimensionaGrigliaContratto()
        DimensionaGrigliaConvenzione()
        DimensionaGrigliaRicezione()
        DimensionaGrigliaFatture()

        CaricaLineeAltriDatiGestionali()
        If FatturaContoTerzi = False Then
            CaricaDati()
        Else
            CaricaDatiFatturaContoTerzi()
        End If

        TipoDocumento.Text = F_Documenti.TipoDocumentoFatturaElettronica.Text

        ProgressivoInvioTrasmissione.Text = F_Documenti.LabelProgressivoFE.Text

        ' When ritenuta or Enasarco is not enabled on the document, the matching causale field is
        ' disabled and emptied, so no earlier code is left in it.
        If F_Documenti.AbilitaRitenuta.Checked Then
            CodiceCausalePagamentoRitenuta.Enabled = True
        Else
            CodiceCausalePagamentoRitenuta.Enabled = False
            CodiceCausalePagamentoRitenuta.Text = ""
        End If

        If F_Documenti.AbilitaEnasarco.Checked Then
            CodiceCausalePagamentoEnasarco.Enabled = True
        Else
            CodiceCausalePagamentoEnasarco.Enabled = False
            CodiceCausalePagamentoEnasarco.Text = ""
        End If

        ' Applies only to documents that are not DaTerzi and have CreaDebito checked; it opens the
        ' invoices tab. If no invoice reference exists yet, number and date are highlighted with
        ' the colour of NomeFileBlocco01.
        If F_Documenti.DaTerzi.Checked = False And F_Documenti.CreaDebito.Checked Then
            TabControl3.SelectedTab = TabPage13

            If GrigliaFatture.RowCount = 0 Then
                NumeroFatture.BackColor = NomeFileBlocco01.BackColor
                DataFatture.BackColor = NomeFileBlocco01.BackColor
                If F_Documenti.GrigliaRiferimenti.RowCount = 1 Then
                    ' Auto-fills only when there is exactly one reference row whose type column
                    ' contains FATTURA, in any case, and the document type contains NOTA DI
                    ' CREDITO. Columns 4 and 5 supply number and date, and the insert handler is
                    ' then called directly, as if the button had been pressed.
                    If UCase(F_Documenti.GrigliaRiferimenti.Rows(0).Cells(3).FormattedValue).ToString.Contains("FATTURA") And UCase(TipoDocumento.Text).Contains("NOTA DI CREDITO") Then
                        NumeroFatture.Text = F_Documenti.GrigliaRiferimenti.Rows(0).Cells(4).FormattedValue
                        DataFatture.Text = F_Documenti.GrigliaRiferimenti.Rows(0).Cells(5).FormattedValue
                        InserisciFatture_Click("", AcceptButton)
                    End If
                End If
            End If
        End If

        NonEseguireVerificaPulsanteAssociazioni = False

        ' A semplificata invoice cannot export descriptive rows and disables four groups.
        ' Otherwise the option comes from F_Documenti, and GroupBox10 and GroupBox13 stay off for
        ' third-party invoices.
        If F_Documenti.TipoFatturaElettronicaSemplificata.Checked Then
            EsportaRigheDescrittive.Checked = False
            EsportaRigheDescrittive.Enabled = False
            GroupBox10.Enabled = False
            GroupBox21.Enabled = False
            GroupBox13.Enabled = False
            GroupBox17.Enabled = False
        Else
            EsportaRigheDescrittive.Enabled = True
            EsportaRigheDescrittive.Checked = F_Documenti.EsportaInXMLRigheDescrittive
            GroupBox10.Enabled = Not FatturaContoTerzi
            GroupBox21.Enabled = True
            GroupBox13.Enabled = Not FatturaContoTerzi
            GroupBox17.Enabled = True
        End If

        ' Runs the association check now that the flag is False; only after that are unlinked
        ' associations cancelled.
        AbilitaDisabilitaPulsanteAssociazioni()
        CancellaAssociazioniNonCollegate()

        EmailPresaVisione.Text = PulisciStringaDaCaratteriSpeciali(TrovaEmailAnagrafica(CodiceCessionario.Text))

        ' Only the first three characters matter: "FPA12" gives the 5MB limit label and the 770S
        ' wording, while any other value, such as "FPR12", gives 500KB and CU. Only label text
        ' changes here.
        If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then
            LabelAllegato.Text = "(max 5MB)"
            Label46.Text = "Codice causale del pagamento (modello 770S)"
        Else
            LabelAllegato.Text = "(max 500KB)"
            Label46.Text = "Codice causale del pagamento (modello CU)"
        End If

        ' Reference types are compared in full, ignoring case, against "DDT" and "D.D.T.". The
        ' first match enables and relabels ImportaDDT and stops the scan; with no match the button
        ' is left as it was.
        If F_Documenti.GrigliaRiferimenti.RowCount > 0 Then
            For i = 0 To F_Documenti.GrigliaRiferimenti.RowCount - 1
                If UCase(F_Documenti.GrigliaRiferimenti.Rows(i).Cells(3).FormattedValue) = "DDT" Or UCase(F_Documenti.GrigliaRiferimenti.Rows(i).Cells(3).FormattedValue) = "D.D.T." Then
                    ImportaDDT.Enabled = True
                    ImportaDDT.Font = New Font("Arial", 9, FontStyle.Bold)
                    ImportaDDT.Text = "Importa rif. DDT da fattura"
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' A grid counts only when RowCount exceeds 1, so a grid with a single row does not enable
    ''' ApriAssociazioni.
    ''' </summary>
    Public Sub AbilitaDisabilitaPulsanteAssociazioni()
        Dim EsisteAlMenoUnaAssociazioneColleazata As Boolean

        If NonEseguireVerificaPulsanteAssociazioni = True Then
            Exit Sub
        End If

        EsisteAlMenoUnaAssociazioneColleazata = False

        If GrigliaDDT.RowCount > 1 Then
            EsisteAlMenoUnaAssociazioneColleazata = True
        End If

        If GrigliaOrdini.RowCount > 1 Then
            EsisteAlMenoUnaAssociazioneColleazata = True
        End If

        If GrigliaContratto.RowCount > 1 Then
            EsisteAlMenoUnaAssociazioneColleazata = True
        End If

        If GrigliaConvenzione.RowCount > 1 Then
            EsisteAlMenoUnaAssociazioneColleazata = True
        End If

        If GrigliaRicezione.RowCount > 1 Then
            EsisteAlMenoUnaAssociazioneColleazata = True
        End If

        If GrigliaFatture.RowCount > 1 Then
            EsisteAlMenoUnaAssociazioneColleazata = True
        End If

        If EsisteAlMenoUnaAssociazioneColleazata Then
            ApriAssociazioni.Enabled = True
        Else
            ApriAssociazioni.Enabled = False
        End If

        ' Any error raised while closing F_AssociazioneDocumentiFatturaPA is ignored, so each
        ' recheck closes an open association window without failing; GoTo 0 restores normal error
        ' handling.
        On Error Resume Next
        F_AssociazioneDocumentiFatturaPA.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The record is chosen by Val of IndiceAnagrafica, so non-numeric text gives Indice 0. The
    ''' query runs on the shared ConnessioneDB. With no matching row the four fields keep their
    ''' current text; DBNull columns become empty, and the nation is uppercased.
    ''' </summary>
    Public Sub CaricaStabileOrganizzazioneCessionario()
        Dim Righe As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand

        Comando.CommandText = "Select IndirizzoStabileOrganizzazione, CapStabileOrganizzazione, ComuneStabileOrganizzazione, NazioneStabileOrganizzazione from TabellaAnagrafiche WHERE Indice = " & Val(F_Documenti.IndiceAnagrafica.Text) & ""
        Comando.Connection = ConnessioneDB
        Righe = Comando.ExecuteReader
        If Righe.HasRows Then
            Righe.Read()
            If IsDBNull(Righe("IndirizzoStabileOrganizzazione")) = False Then
                IndirizzoCessionarioStabileOrganizzazione.Text = Righe("IndirizzoStabileOrganizzazione")
            Else
                IndirizzoCessionarioStabileOrganizzazione.Text = ""
            End If

            If IsDBNull(Righe("CapStabileOrganizzazione")) = False Then
                CapCessionarioStabileOrganizzazione.Text = Righe("CapStabileOrganizzazione")
            Else
                CapCessionarioStabileOrganizzazione.Text = ""
            End If

            If IsDBNull(Righe("ComuneStabileOrganizzazione")) = False Then
                ComuneCessionarioStabileOrganizzazione.Text = Righe("ComuneStabileOrganizzazione")
            Else
                ComuneCessionarioStabileOrganizzazione.Text = ""
            End If

            If IsDBNull(Righe("NazioneStabileOrganizzazione")) = False Then
                NazioneCessionarioStabileOrganizzazione.Text = UCase(Righe("NazioneStabileOrganizzazione"))
            Else
                NazioneCessionarioStabileOrganizzazione.Text = ""
            End If

        End If
        Righe.Close()
    End Sub

    ''' <summary>
    ''' The field that must be filled is painted with the colour of IDPaeseTrasmittente and enabled:
    ''' Denominazione for a persona giuridica, otherwise Nome and Cognome. The disabled fields are
    ''' painted white.
    ''' </summary>
    Public Sub AggiornaAspettoDatiCessionario()
        If PersonaGiuridicaCessionario.Checked Then
            NomeCessionario.Enabled = False
            CognomeCessionario.Enabled = False
            DenominazioneCessionario.Enabled = True

            NomeCessionario.BackColor = Color.White
            CognomeCessionario.BackColor = Color.White
            DenominazioneCessionario.BackColor = IDPaeseTrasmittente.BackColor
        Else
            NomeCessionario.Enabled = True
            CognomeCessionario.Enabled = True
            DenominazioneCessionario.Enabled = False

            NomeCessionario.BackColor = IDPaeseTrasmittente.BackColor
            CognomeCessionario.BackColor = IDPaeseTrasmittente.BackColor
            DenominazioneCessionario.BackColor = Color.White
        End If

    End Sub

End Class
