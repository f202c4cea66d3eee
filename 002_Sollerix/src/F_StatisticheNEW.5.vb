Imports System.Data.OleDb

Partial Public Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form


#Region "Aggiorna Campi"

#Region "Aggiorna Campi Totali"

    '1 FANCY 
    '        ----------------
    '        -   DOCUMENTI  -
    '        ----------------
    '        1 - Uscita  IMP - Ingresso IMP
    '        2 - Uscita  IVA - Ingresso IVA
    '        3 - Uscita  TOT - Ingresso TOT

    '        ----------------
    '        -   TOTALI IVA -
    '        ----------------
    '        3 - Uscita  IVA - Ingresso IVA

    '        ----------------
    '        -   ARTICOLI   -
    '        ----------------
    '        1 - Uscita  IMP - Ingresso IMP
    '        Declino Solo Quantita

    Sub AggiornaCampiTotali()

        If (TipoVisualizzazione.Text.Contains("Documenti")) Then

            '1 - Uscita  IMP - Ingresso IMP
            TotaleImponibileUscita.BackColor = Color.WhiteSmoke
            TotaleImponibileUscita.Font = New Font(TotaleImponibileUscita.Font.Name, TotaleImponibileUscita.Font.Size, FontStyle.Regular)
            TotaleIvaUscita.BackColor = Color.WhiteSmoke
            TotaleIvaUscita.Font = New Font(TotaleIvaUscita.Font.Name, TotaleIvaUscita.Font.Size, FontStyle.Regular)

            '2 - Uscita  IVA - Ingresso IVA
            TotaleUscita.BackColor = TipoDocumentoUscita.BackColor
            TotaleUscita.Font = New Font(TotaleUscita.Font.Name, TotaleUscita.Font.Size, FontStyle.Bold)
            TotaleRitenutaUscita.BackColor = Color.WhiteSmoke
            TotaleRitenutaUscita.Font = New Font(TotaleRitenutaUscita.Font.Name, TotaleRitenutaUscita.Font.Size, FontStyle.Regular)
            If EsistenzaDocumentiConRitenutaTMP = True Then
                TotaleRitenutaUscita.Visible = True
            Else
                TotaleRitenutaUscita.Visible = False
                TotaleRitenutaUscita.Text = ""
            End If

            '3 - Uscita  IMP - Ingresso IMP
            TotaleImponibileIngresso.BackColor = Color.WhiteSmoke
            TotaleImponibileIngresso.Font = New Font(TotaleImponibileIngresso.Font.Name, TotaleImponibileIngresso.Font.Size, FontStyle.Regular)
            TotaleIvaIngresso.BackColor = Color.WhiteSmoke
            TotaleIvaIngresso.Font = New Font(TotaleIvaIngresso.Font.Name, TotaleIvaIngresso.Font.Size, FontStyle.Regular)

            '4 - Uscita  IVA - Ingresso IVA
            TotaleIngresso.BackColor = TipoDocumentoUscita.BackColor
            TotaleIngresso.Font = New Font(TotaleIngresso.Font.Name, TotaleIngresso.Font.Size, FontStyle.Bold)
            TotaleRitenutaIngresso.BackColor = Color.WhiteSmoke
            TotaleRitenutaIngresso.Font = New Font(TotaleRitenutaIngresso.Font.Name, TotaleRitenutaIngresso.Font.Size, FontStyle.Regular)
            If EsistenzaDocumentiConRitenutaTMP = True Then
                TotaleRitenutaIngresso.Enabled = True
            Else
                TotaleRitenutaIngresso.Enabled = False
                TotaleRitenutaIngresso.Text = ""
            End If

            TotaleQuantitaArticoliUscita.Visible = False
            TotaleQuantitaArticoliUscita.Text = ""
            TotaleQuantitaArticoliIngresso.Visible = False
            TotaleQuantitaArticoliIngresso.Text = ""
            TotaleQuantitaArticoliUscita.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliUscita.Font = New Font(TotaleQuantitaArticoliUscita.Font.Name, TotaleQuantitaArticoliUscita.Font.Size, FontStyle.Regular)
            TotaleQuantitaArticoliIngresso.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliIngresso.Font = New Font(TotaleQuantitaArticoliIngresso.Font.Name, TotaleQuantitaArticoliIngresso.Font.Size, FontStyle.Regular)

        End If

        If (TipoVisualizzazione.Text.Contains("Iva")) Then

            '1 - Uscita  IMP - Ingresso IMP
            TotaleImponibileUscita.BackColor = Color.WhiteSmoke
            TotaleImponibileUscita.Font = New Font(TotaleImponibileUscita.Font.Name, TotaleImponibileUscita.Font.Size, FontStyle.Regular)
            '2 - Uscita  IVA - Ingresso IVA
            TotaleIvaUscita.BackColor = TipoDocumentoUscita.BackColor
            TotaleIvaUscita.Font = New Font(TotaleIvaUscita.Font.Name, TotaleIvaUscita.Font.Size, FontStyle.Bold)
            TotaleUscita.BackColor = Color.WhiteSmoke
            TotaleUscita.Font = New Font(TotaleUscita.Font.Name, TotaleUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.BackColor = Color.WhiteSmoke
            TotaleRitenutaUscita.Font = New Font(TotaleRitenutaUscita.Font.Name, TotaleRitenutaUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.Visible = False
            TotaleRitenutaUscita.Text = ""

            '3 - Uscita  IMP - Ingresso IMP
            TotaleImponibileIngresso.BackColor = Color.WhiteSmoke
            TotaleImponibileIngresso.Font = New Font(TotaleImponibileIngresso.Font.Name, TotaleImponibileIngresso.Font.Size, FontStyle.Regular)
            '4 - Uscita  IVA - Ingresso IVA
            TotaleIvaIngresso.BackColor = TipoDocumentoUscita.BackColor
            TotaleIvaIngresso.Font = New Font(TotaleIvaIngresso.Font.Name, TotaleIvaIngresso.Font.Size, FontStyle.Bold)
            TotaleIngresso.BackColor = Color.WhiteSmoke
            TotaleIngresso.Font = New Font(TotaleIngresso.Font.Name, TotaleIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.BackColor = Color.WhiteSmoke
            TotaleRitenutaIngresso.Font = New Font(TotaleRitenutaIngresso.Font.Name, TotaleRitenutaIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.Enabled = False
            TotaleRitenutaIngresso.Text = ""

            TotaleQuantitaArticoliUscita.Visible = False
            TotaleQuantitaArticoliUscita.Text = ""
            TotaleQuantitaArticoliIngresso.Visible = False
            TotaleQuantitaArticoliIngresso.Text = ""
            TotaleQuantitaArticoliUscita.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliUscita.Font = New Font(TotaleQuantitaArticoliUscita.Font.Name, TotaleQuantitaArticoliUscita.Font.Size, FontStyle.Regular)
            TotaleQuantitaArticoliIngresso.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliIngresso.Font = New Font(TotaleQuantitaArticoliIngresso.Font.Name, TotaleQuantitaArticoliIngresso.Font.Size, FontStyle.Regular)

        End If

        If (TipoVisualizzazione.Text.Contains("Articoli")) Then

            '1 - Uscita  IMP - Ingresso IMP
            TotaleImponibileUscita.BackColor = TipoDocumentoUscita.BackColor
            TotaleImponibileUscita.Font = New Font(TotaleImponibileUscita.Font.Name, TotaleImponibileUscita.Font.Size, FontStyle.Bold)

            TotaleIvaUscita.BackColor = Color.WhiteSmoke
            TotaleIvaUscita.Font = New Font(TotaleIvaUscita.Font.Name, TotaleIvaUscita.Font.Size, FontStyle.Regular)
            TotaleUscita.BackColor = Color.WhiteSmoke
            TotaleUscita.Font = New Font(TotaleUscita.Font.Name, TotaleUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.BackColor = Color.WhiteSmoke
            TotaleRitenutaUscita.Font = New Font(TotaleRitenutaUscita.Font.Name, TotaleRitenutaUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.Visible = False
            TotaleRitenutaUscita.Text = ""
            TotaleUscita.Text = ""
            TotaleIvaUscita.Text = ""

            '2 - Uscita  IVA - Ingresso IVA
            TotaleImponibileIngresso.BackColor = TipoDocumentoUscita.BackColor
            TotaleImponibileIngresso.Font = New Font(TotaleImponibileIngresso.Font.Name, TotaleImponibileIngresso.Font.Size, FontStyle.Bold)

            TotaleIvaIngresso.BackColor = Color.WhiteSmoke
            TotaleIvaIngresso.Font = New Font(TotaleIvaIngresso.Font.Name, TotaleIvaIngresso.Font.Size, FontStyle.Regular)
            TotaleIngresso.BackColor = Color.WhiteSmoke
            TotaleIngresso.Font = New Font(TotaleIngresso.Font.Name, TotaleIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.BackColor = Color.WhiteSmoke
            TotaleRitenutaIngresso.Font = New Font(TotaleRitenutaIngresso.Font.Name, TotaleRitenutaIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.Enabled = False
            TotaleRitenutaIngresso.Text = ""
            TotaleIngresso.Text = ""
            TotaleIvaIngresso.Text = ""

            TotaleQuantitaArticoliUscita.BackColor = TipoDocumentoUscita.BackColor
            TotaleQuantitaArticoliIngresso.BackColor = TipoDocumentoUscita.BackColor
            TotaleQuantitaArticoliUscita.Visible = True
            TotaleQuantitaArticoliIngresso.Visible = True

        End If

        '0 - RECORD ZERO
        If GrigliaUscita.RowCount = 0 Then
            TotaleImponibileUscita.Text = ""
            TotaleImponibileUscita.BackColor = Color.WhiteSmoke
            TotaleImponibileUscita.Font = New Font(TotaleImponibileUscita.Font.Name, TotaleImponibileUscita.Font.Size, FontStyle.Regular)
            TotaleUscita.Text = ""
            TotaleUscita.BackColor = Color.WhiteSmoke
            TotaleUscita.Font = New Font(TotaleUscita.Font.Name, TotaleUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.Text = ""
            TotaleRitenutaUscita.Visible = False
            TotaleRitenutaUscita.BackColor = Color.WhiteSmoke
            TotaleRitenutaUscita.Font = New Font(TotaleRitenutaUscita.Font.Name, TotaleRitenutaUscita.Font.Size, FontStyle.Regular)
            TotaleIvaUscita.Text = ""
            TotaleIvaUscita.BackColor = Color.WhiteSmoke
            TotaleIvaUscita.Font = New Font(TotaleIvaUscita.Font.Name, TotaleIvaUscita.Font.Size, FontStyle.Regular)
            TotaleQuantitaArticoliUscita.Text = ""
            TotaleQuantitaArticoliUscita.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliUscita.Font = New Font(TotaleQuantitaArticoliUscita.Font.Name, TotaleQuantitaArticoliUscita.Font.Size, FontStyle.Regular)

        End If
        If GrigliaIngresso.RowCount = 0 Then
            TotaleImponibileIngresso.Text = ""
            TotaleImponibileIngresso.BackColor = Color.WhiteSmoke
            TotaleImponibileIngresso.Font = New Font(TotaleImponibileIngresso.Font.Name, TotaleImponibileIngresso.Font.Size, FontStyle.Regular)
            TotaleIngresso.Text = ""
            TotaleIngresso.BackColor = Color.WhiteSmoke
            TotaleIngresso.Font = New Font(TotaleIngresso.Font.Name, TotaleIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.Text = ""
            TotaleRitenutaIngresso.Enabled = False
            TotaleRitenutaIngresso.BackColor = Color.WhiteSmoke
            TotaleRitenutaIngresso.Font = New Font(TotaleRitenutaIngresso.Font.Name, TotaleRitenutaIngresso.Font.Size, FontStyle.Regular)
            TotaleIvaIngresso.Text = ""
            TotaleIvaIngresso.BackColor = Color.WhiteSmoke
            TotaleIvaIngresso.Font = New Font(TotaleIvaIngresso.Font.Name, TotaleIvaIngresso.Font.Size, FontStyle.Regular)

            TotaleQuantitaArticoliIngresso.Text = ""
            TotaleQuantitaArticoliIngresso.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliIngresso.Font = New Font(TotaleQuantitaArticoliIngresso.Font.Name, TotaleQuantitaArticoliIngresso.Font.Size, FontStyle.Regular)

        End If
        If TotaleRitenutaUscita.Visible = True Then
            If ConvertiInNumero(TotaleRitenutaUscita.Text) = 0 Then
                TotaleRitenutaUscita.Text = ""
            End If
        End If
    End Sub

#End Region


#End Region

#Region "Aggiorna Griglia"

    Sub AggiornaGrigliaDocumentiUscita()
        Dim StringaCreditoDebito As String
        Dim Stringa As String
        Dim TotDocumento As String

        GrigliaUscita.DataSource = Nothing
        GrigliaUscita.RowCount = 1
        GrigliaUscita.ColumnCount = 0
        GrigliaUscita.Refresh()
        GrigliaUscita.AutoGenerateColumns = False

        If TipoVisualizzazione.Text = "Documenti (che creano credito/debito)" Then
            StringaCreditoDebito = "-1"
        Else
            StringaCreditoDebito = "1"
        End If

        If VisualizzaTotaleDocumento.Checked Then
            TotDocumento = "TotaleDocumento"
        Else
            TotDocumento = "TotaleDaVisualizzareInCercaDocumenti"
        End If

        Stringa = "Select TabellaDocumenti.CodiceDocumento, TabellaDocumenti.TipoDocumento, TabellaDocumenti.NumeroDocumento," +
            " TabellaDocumenti.SerieDocumento, TabellaDocumenti.DataDocumento, TabellaDocumenti.CodiceAnagrafica, " +
            "TabellaDocumenti.RagioneSociale, " +
            "IIF(TabellaParametriDocumenti.CreaCredito = 1, TabellaDocumenti.TotaleImponibile, IIF(TabellaParametriDocumenti.CreaDebito = 1, TabellaDocumenti.TotaleImponibile * " + StringaCreditoDebito + ", IIF(TabellaParametriDocumenti.CreaDebito = 0 and TabellaParametriDocumenti.CreaCredito = 0, TabellaDocumenti.TotaleImponibile, TabellaDocumenti.TotaleImponibile))) as TotaleImponibileTMP, " +
            "IIF(TabellaParametriDocumenti.CreaCredito = 1, TabellaDocumenti.TotaleIva, IIF(TabellaParametriDocumenti.CreaDebito = 1, TabellaDocumenti.TotaleIva * " + StringaCreditoDebito + ", IIF(TabellaParametriDocumenti.CreaDebito = 0 and TabellaParametriDocumenti.CreaCredito = 0, TabellaDocumenti.TotaleIva, TabellaDocumenti.TotaleIva))) as TotaleIvaTMP, " +
            "IIF(TabellaParametriDocumenti.CreaCredito = 1, TabellaDocumenti." + TotDocumento + ", IIF(TabellaParametriDocumenti.CreaDebito = 1, TabellaDocumenti." + TotDocumento + " * " + StringaCreditoDebito + ", IIF(TabellaParametriDocumenti.CreaDebito = 0 and TabellaParametriDocumenti.CreaCredito = 0, TabellaDocumenti." + TotDocumento + ", TabellaDocumenti." + TotDocumento + "))) as TotaleDocumentoTMP, " +
            "IIF(TabellaDocumenti.TotaleRitenuta <> 0, TabellaDocumenti.TotaleRitenuta * -1,'') as TotaleRitenutaTMP " +
            "From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) " +
            "LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica " +
            "WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 0 " + QueryGenerale()
        If Campo1Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo1 = '" + ConvertiInStringa(Campo1Anagrafiche.Text) + "' "
        End If
        If Campo2Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo2 = '" + ConvertiInStringa(Campo2Anagrafiche.Text) + "' "
        End If
        If Campo3Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo3 = '" + ConvertiInStringa(Campo3Anagrafiche.Text) + "' "
        End If
        If Campo4Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo4 = '" + ConvertiInStringa(Campo4Anagrafiche.Text) + "' "
        End If
        If Campo5Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo5 = '" + ConvertiInStringa(Campo5Anagrafiche.Text) + "' "
        End If
        If Campo6Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo6 = '" + ConvertiInStringa(Campo6Anagrafiche.Text) + "' "
        End If
        If Campo7Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo7 = '" + ConvertiInStringa(Campo7Anagrafiche.Text) + "' "
        End If
        If Campo8Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo8 = '" + ConvertiInStringa(Campo8Anagrafiche.Text) + "' "
        End If
        If Campo9Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo9 = '" + ConvertiInStringa(Campo9Anagrafiche.Text) + "' "
        End If

        If CodiceAgente.Text <> "" Then
            Stringa = Stringa + " and TabellaDocumenti.CodiceAgente = '" + ConvertiInStringa(CodiceAgente.Text) + "'"
        End If
        If ComboRiferimentoDocumento.Text <> "" Then
            Stringa = Stringa + " and TabellaDocumenti.ComboRiferimentoDocumento = '" + ConvertiInStringa(ComboRiferimentoDocumento.Text) + "' "
        End If
        If CodiceDocumentoUscita.Text <> "" Then
            Stringa = Stringa + " and TabellaDocumenti.CodiceDocumento = '" + ConvertiInStringa(CodiceDocumentoUscita.Text) + "' "
        End If
        If TipoVisualizzazione.Text = "Documenti (che creano credito/debito)" Then
            Stringa = Stringa + " and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        End If
        Stringa = Stringa + " order by TabellaDocumenti.datadocumento, TabellaDocumenti.numerodocumento "

        If g_ArchivioinCloud = True Then
            Stringa = TraduciQueryPerSQL(Stringa)
        End If

        Try
            Dim dtsSource As DataSet = New DataSet
            Dim dtaSource As OleDbDataAdapter = New OleDbDataAdapter(Stringa, ConnessioneDB)
            dtaSource.Fill(dtsSource, "TabellaDocumenti")

            Dim ColonnaIndice As New DataGridViewTextBoxColumn
            Dim ColonnaCodiceDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaDataDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaCodice As New DataGridViewTextBoxColumn
            Dim ColonnaNumeroDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaSerieDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaTipoDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaRagioneSociale As New DataGridViewTextBoxColumn
            Dim ColonnaTotaleImponibile As New DataGridViewTextBoxColumn
            Dim ColonnaTotIva As New DataGridViewTextBoxColumn
            Dim ColonnaTotDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaTotRitenuta As New DataGridViewTextBoxColumn

            ColonnaIndice.DataPropertyName = "Indice"
            ColonnaIndice.HeaderText = "Indice"
            ColonnaIndice.Name = "Indice"

            Dim Contatore As Integer = 1

            ColonnaCodiceDocumento.DataPropertyName = "CodiceDocumento"
            ColonnaCodiceDocumento.HeaderText = "Cod."
            ColonnaCodiceDocumento.Name = "CodiceDocumento"
            ColonnaCodiceDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaCodiceDocumento.DefaultCellStyle.SelectionBackColor = Color.White
            ColonnaCodiceDocumento.Width = 50

            ColonnaTipoDocumento.DataPropertyName = "TipoDocumento"
            ColonnaTipoDocumento.HeaderText = "Documento"
            ColonnaTipoDocumento.Name = "TipoDocumento"
            ColonnaTipoDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaTipoDocumento.DefaultCellStyle.SelectionBackColor = Color.White

            ColonnaTipoDocumento.Width = 150

            ColonnaNumeroDocumento.DataPropertyName = "NumeroDocumento"
            ColonnaNumeroDocumento.HeaderText = "N°"
            ColonnaNumeroDocumento.Name = "NumeroDocumento"
            ColonnaNumeroDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaNumeroDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaNumeroDocumento.DefaultCellStyle.SelectionBackColor = Color.White
            ColonnaNumeroDocumento.Width = 40

            ColonnaSerieDocumento.DataPropertyName = "SerieDocumento"
            ColonnaSerieDocumento.HeaderText = "S."
            ColonnaSerieDocumento.Name = "SerieDocumento"
            ColonnaSerieDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaSerieDocumento.DefaultCellStyle.SelectionBackColor = Color.White
            ColonnaSerieDocumento.Width = 30

            ColonnaDataDocumento.DataPropertyName = "DataDocumento"
            ColonnaDataDocumento.HeaderText = "Data"
            ColonnaDataDocumento.Name = "DataDocumento"
            ColonnaDataDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaDataDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaDataDocumento.DefaultCellStyle.SelectionBackColor = Color.White
            ColonnaDataDocumento.Width = 70

            ColonnaCodice.DataPropertyName = "CodiceAnagrafica"
            ColonnaCodice.HeaderText = "Codice"
            ColonnaCodice.Name = "CodiceAnagrafica"
            ColonnaCodice.Width = 60

            ColonnaRagioneSociale.DataPropertyName = "RagioneSociale"
            ColonnaRagioneSociale.HeaderText = "Ragione Sociale"
            ColonnaRagioneSociale.Name = "RagioneSociale"
            ColonnaRagioneSociale.Width = 240
            ColonnaRagioneSociale.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ColonnaTotaleImponibile.DataPropertyName = "TotaleImponibileTMP"
            ColonnaTotaleImponibile.HeaderText = "Imponibile"
            ColonnaTotaleImponibile.Name = "TotaleImponibileTMP"
            ColonnaTotaleImponibile.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotaleImponibile.DefaultCellStyle.Format = g_FormatoValuta
            ColonnaTotaleImponibile.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaTotaleImponibile.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            ColonnaTotaleImponibile.Width = 100

            ColonnaTotIva.DataPropertyName = "TotaleIvaTMP"
            ColonnaTotIva.HeaderText = "Iva"
            ColonnaTotIva.Name = "TotaleIvaTMP"
            ColonnaTotIva.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotIva.DefaultCellStyle.Format = g_FormatoValuta
            ColonnaTotIva.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaTotIva.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            ColonnaTotIva.Width = 70

            ColonnaTotDocumento.DataPropertyName = "TotaleDocumentoTMP"
            ColonnaTotDocumento.HeaderText = "Totale"
            ColonnaTotDocumento.Name = "TotaleDocumentoTMP"
            ColonnaTotDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotDocumento.DefaultCellStyle.Format = g_FormatoValuta
            ColonnaTotDocumento.DefaultCellStyle.BackColor = TipoDocumentoUscita.BackColor
            ColonnaTotDocumento.DefaultCellStyle.SelectionBackColor = TipoDocumentoUscita.BackColor
            ColonnaTotDocumento.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ColonnaTotDocumento.Width = 100

            ColonnaTotRitenuta.DataPropertyName = "TotaleRitenutaTMP"
            ColonnaTotRitenuta.HeaderText = "Ritenuta"
            ColonnaTotRitenuta.Name = "TotaleRitenutaTMP"
            ColonnaTotRitenuta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotRitenuta.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaTotRitenuta.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            ColonnaTotRitenuta.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            ColonnaTotRitenuta.Width = 60
            ColonnaTotRitenuta.DefaultCellStyle.Format = g_FormatoValuta

            GrigliaUscita.Columns.Insert(0, ColonnaIndice)
            GrigliaUscita.Columns.Insert(1, ColonnaCodiceDocumento)
            GrigliaUscita.Columns.Insert(2, ColonnaTipoDocumento)
            GrigliaUscita.Columns.Insert(3, ColonnaNumeroDocumento)
            GrigliaUscita.Columns.Insert(4, ColonnaSerieDocumento)
            GrigliaUscita.Columns.Insert(5, ColonnaDataDocumento)
            GrigliaUscita.Columns.Insert(6, ColonnaCodice)
            GrigliaUscita.Columns.Insert(7, ColonnaRagioneSociale)
            GrigliaUscita.Columns.Insert(8, ColonnaTotaleImponibile)
            GrigliaUscita.Columns.Insert(9, ColonnaTotIva)
            GrigliaUscita.Columns.Insert(10, ColonnaTotDocumento)
            If EsistenzaDocumentiConRitenutaTMP = True Then
                GrigliaUscita.Columns.Insert(11, ColonnaTotRitenuta)
            End If

            GrigliaUscita.DataSource = dtsSource.Tables("TabellaDocumenti").DefaultView

        Catch es As Exception
            MessageBox.Show(es.Message)

        Finally

        End Try

        GrigliaUscita.Columns(0).Visible = False

        Dim iColIndex As Integer
        For iColIndex = 0 To GrigliaUscita.ColumnCount - 1
            GrigliaUscita.Columns(iColIndex).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        GrigliaUscita.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[False]

        GrigliaUscita.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells)
        If GrigliaUscita.RowCount > 2 Then
            GrigliaUscita.FirstDisplayedScrollingRowIndex = GrigliaUscita.RowCount - 2
        End If

        CalcolaTotaliDocumentiUscita()

        TotaleRecordUscita.Visible = True
        TotaleRecordUscita.Text = "... visualizzati: " & GrigliaUscita.RowCount

        GrigliaUscita.Visible = True
        GrigliaUscita.ClearSelection()
    End Sub

#End Region

End Class
