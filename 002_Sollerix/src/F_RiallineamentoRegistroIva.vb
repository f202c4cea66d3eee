''' <summary>
''' Rebuilds the VAT settlement table from the documents whose parameters mark them as creating VAT
''' credit, VAT debit or of type 'Autofattura'. On load, CaricaDatiDaRiallineare lays out Griglia
''' through DimesionaGriglia and fills one row per document from a data reader. It then calls
''' AggiornaGrigliaIvaDocumenti to bind the VAT lines of those documents into GrigliaIvaDocumenti.
''' When the user confirms RiallineaSituazione, TabellaLiquidazioneIva is emptied and one row is
''' inserted per Griglia row, with the credit/debit VAT taken from CalcolaTotaleIvaACreditoDebito
''' over the bound lines. Both grids are the shared state between loading and rebuilding, so their
''' column positions must match the indexes read later.
''' </summary>
Public Class F_RiallineamentoRegistroIva

    ''' <summary>
    ''' Pairs with the Shown handler, which reads the Full, Width and Height entries for this form
    ''' name back from ResizeForm.ini in the shared folder on the next opening.
    ''' </summary>
    Private Sub F_RiallineamentoRegistroIva_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Salva Dimensioni della Form Corrente
        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)

    End Sub

    ''' <summary>
    ''' Runs after Load, so the grid is already filled when the size changes. A Full value of "No"
    ''' restores the saved size and centres the form in the screen working area, and "Si" maximises
    ''' it. Any other value, or a missing ini file, keeps the designer size.
    ''' </summary>
    Private Sub F_RiallineamentoRegistroIva_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'Verifica Se Ripristinare l'Ultima Dimensione Salvata
        If IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then

            'Legge le Dimensioni dell'Ultima Form Chiusa
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then

                ' The values come back from the ini reader as text and are converted implicitly to
                ' integers by the assignment.
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Integer division centres the form. For example, with a working area 1080 high
                ' and a form 600 high, Top = 540 - 300 = 240.
                Me.Top = (My.Computer.Screen.WorkingArea.Height \ 2) - (Me.Height \ 2)
                Me.Left = (My.Computer.Screen.WorkingArea.Width \ 2) - (Me.Width \ 2)

            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then

                Me.WindowState = FormWindowState.Maximized

            End If

        End If


    End Sub

    ''' <summary>
    ''' Sets the icon, title and grid fonts, then loads the documents at once, so both grids are
    ''' populated before the user can click the rebuild button.
    ''' </summary>
    Private Sub F_RiallineamentoRegistroIva_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Imposta Icona al Form (Vedere Modulo Generale)
        If g_IconaFormImposta Then Me.Icon = g_IconaForm


        '- INTESTAZIONE
        Me.Text = "Sollerix    -    Registro e Liquidazione Iva"
        ' The company shown in the title is the Access file name without its extension, or the
        ' local SQL Server database name. Any other database type leaves the title without a
        ' company part.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text &= "    -    Azienda: """ & IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale"
                Me.Text &= "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
            Case Else
        End Select

        ' These fonts apply to every cell and header. The amount columns created in
        ' DimesionaGriglia override the cell font with their own bold style.
        With Griglia
            .DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            .DefaultCellStyle.ForeColor = Color.Black
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        End With

        CaricaDatiDaRiallineare()

    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which saves the window size.
    ''' </summary>
    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click

        Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the 21 unbound columns of Griglia from scratch. The column indexes set here are the
    ''' contract used by CaricaDatiDaRiallineare when writing cells and by RiallineaSituazione_Click
    ''' when reading them. Adding, removing or reordering a column means updating every Cells(n)
    ''' index in both methods.
    ''' </summary>
    Sub DimesionaGriglia()

        ' Detaching any data source and dropping all columns clears the grid before it is
        ' refilled, so a reload does not stack new columns on top of the old ones.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.ColumnCount = 0
        Griglia.Refresh()

        'INSERT COLONNE

        'Disegna Colonna 0
        Dim RiferimentoDocumento As New DataGridViewTextBoxColumn
        RiferimentoDocumento.HeaderText = "Riferimento documento"
        RiferimentoDocumento.Width = 416
        ' Fill makes this description column take up the width left over by the fixed-width
        ' visible columns.
        RiferimentoDocumento.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        'Disegna Colonna 1
        Dim ID As New DataGridViewTextBoxColumn
        ID.HeaderText = "ID"
        ID.Width = 50

        'Disegna Colonna 2
        Dim IvaDocumento As New DataGridViewTextBoxColumn
        IvaDocumento.HeaderText = "Totale Iva"
        IvaDocumento.Width = 120
        IvaDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The currency format only changes the displayed text. The rebuild reads FormattedValue
        ' and turns it back into a number through ConvertiInNumeroPerDB, so every saved amount
        ' passes through this format and back.
        IvaDocumento.DefaultCellStyle.Format = g_FormatoValuta
        IvaDocumento.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)

        'Disegna Colonna 3
        Dim ImponibileDocumento As New DataGridViewTextBoxColumn
        ImponibileDocumento.HeaderText = "Totale Imponibile"
        ImponibileDocumento.Width = 120
        ImponibileDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ImponibileDocumento.DefaultCellStyle.Format = g_FormatoValuta
        ImponibileDocumento.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)

        'Disegna Colonna 4
        Dim TotaleDocumento As New DataGridViewTextBoxColumn
        TotaleDocumento.HeaderText = "Totale Documento"
        TotaleDocumento.Width = 120
        TotaleDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        TotaleDocumento.DefaultCellStyle.Format = g_FormatoValuta
        TotaleDocumento.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)

        'Disegna Colonna 5
        Dim Esigibilita As New DataGridViewTextBoxColumn
        Esigibilita.HeaderText = "Esigibilità"
        Esigibilita.Width = 120

        'Disegna Colonna 6
        Dim Selezione As New DataGridViewImageColumn
        ' Each row starts with the blank image. RiallineaSituazione_Click swaps in
        ' ImmagineSelezione once that row's record has been inserted, which marks progress row by
        ' row.
        Selezione.Image = ImmagineBianca.Image
        Selezione.HeaderText = ""
        Selezione.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Selezione.Width = 30

        'Disegna Colonna 7
        Dim SplitPayment As New DataGridViewTextBoxColumn
        SplitPayment.HeaderText = "S.P."
        SplitPayment.Width = 50

        'Disegna Colonna 8
        Dim RagioneSocialeDelCliente As New DataGridViewTextBoxColumn
        RagioneSocialeDelCliente.HeaderText = "Ragione Sociale"
        RagioneSocialeDelCliente.Width = 150

        'Disegna Colonna 9
        Dim DataDocumento As New DataGridViewTextBoxColumn
        DataDocumento.HeaderText = "Data"
        DataDocumento.Width = 100

        'Disegna Colonna 10
        Dim Registro As New DataGridViewTextBoxColumn
        Registro.HeaderText = "Registro"
        Registro.Width = 100

        'Disegna Colonna 11
        Dim CreaCredito As New DataGridViewTextBoxColumn
        CreaCredito.HeaderText = "CreaCredito"
        CreaCredito.Width = 100

        'Disegna Colonna 12
        Dim CreaDebito As New DataGridViewTextBoxColumn
        CreaDebito.HeaderText = "CreaDebito"
        CreaDebito.Width = 100

        'Disegna Colonna 13
        Dim Riferimento As New DataGridViewTextBoxColumn
        Riferimento.HeaderText = "Rif. Interno"
        Riferimento.Width = 200

        'Disegna Colonna 14
        Dim TipoDocumento As New DataGridViewTextBoxColumn
        TipoDocumento.HeaderText = "Documento"
        TipoDocumento.Width = 100

        'Disegna Colonna 15
        Dim NumeroDocumento As New DataGridViewTextBoxColumn
        NumeroDocumento.HeaderText = "Numero"
        NumeroDocumento.Width = 100

        'Disegna Colonna 16
        Dim SerieDocumento As New DataGridViewTextBoxColumn
        SerieDocumento.HeaderText = "Serie"
        SerieDocumento.Width = 100

        'Disegna Colonna 17
        Dim DataDocumentoInterno As New DataGridViewTextBoxColumn
        ' Same header as column 9, but this column always holds the document date. Column 9 holds
        ' the VAT settlement date whenever the document has one.
        DataDocumentoInterno.HeaderText = "Data"
        DataDocumentoInterno.Width = 100

        'Disegna Colonna 18
        Dim DocumentoDaTerzi As New DataGridViewTextBoxColumn
        DocumentoDaTerzi.HeaderText = "DaTerzi"
        DocumentoDaTerzi.Width = 100

        'Disegna Colonna 19
        Dim Tipologia As New DataGridViewTextBoxColumn
        Tipologia.HeaderText = "Tipologia"
        Tipologia.Width = 100

        'Disegna Colonna 20
        Dim TotaleDaPagare As New DataGridViewTextBoxColumn
        TotaleDaPagare.HeaderText = "Netto"
        TotaleDaPagare.Width = 85
        TotaleDaPagare.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        TotaleDaPagare.DefaultCellStyle.Format = g_FormatoValuta
        TotaleDaPagare.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)

        Griglia.Columns.Insert(0, RiferimentoDocumento)
        Griglia.Columns.Insert(1, ID)
        Griglia.Columns.Insert(2, IvaDocumento)
        Griglia.Columns.Insert(3, ImponibileDocumento)
        Griglia.Columns.Insert(4, TotaleDocumento)
        Griglia.Columns.Insert(5, Esigibilita)
        Griglia.Columns.Insert(6, Selezione)
        Griglia.Columns.Insert(7, SplitPayment)
        Griglia.Columns.Insert(8, RagioneSocialeDelCliente)
        Griglia.Columns.Insert(9, DataDocumento)
        Griglia.Columns.Insert(10, Registro)
        Griglia.Columns.Insert(11, CreaCredito)
        Griglia.Columns.Insert(12, CreaDebito)
        Griglia.Columns.Insert(13, Riferimento)
        Griglia.Columns.Insert(14, TipoDocumento)
        Griglia.Columns.Insert(15, NumeroDocumento)
        Griglia.Columns.Insert(16, SerieDocumento)
        Griglia.Columns.Insert(17, DataDocumentoInterno)
        Griglia.Columns.Insert(18, DocumentoDaTerzi)
        Griglia.Columns.Insert(19, Tipologia)
        Griglia.Columns.Insert(20, TotaleDaPagare)

        ' Sorting is disabled on every column, so the displayed order stays the query order,
        ' highest Indice first.
        For x As Integer = 0 To Griglia.ColumnCount - 1 Step 1
            Griglia.Columns(x).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        'Nasconde Colonne
        For y As Integer = 7 To Griglia.ColumnCount - 1 Step 1
            Griglia.Columns(y).Visible = False
        Next

        Griglia.Visible = True
        ' Clearing the selection keeps the first cell from showing as highlighted after the
        ' rebuild of the columns.
        Griglia.ClearSelection()

    End Sub

    ''' <summary>
    ''' Fills Griglia with one row per qualifying document read through an OleDb data reader on
    ''' ConnessioneDB, then reloads GrigliaIvaDocumenti. The grid stays hidden and the wait cursor
    ''' is shown while loading. At the end, the record count label and the progress bar maximum are
    ''' both set to the row count, which the rebuild relies on to advance the bar exactly once per
    ''' row.
    ''' </summary>
    Sub CaricaDatiDaRiallineare()

        'Dichiarazioni
        Dim RiempiGriglia As New OleDb.OleDbCommand
        Dim RiempiGrigliaRif As New OleDb.OleDbCommand


        'Visibilità
        Griglia.Visible = False
        Me.Cursor = Cursors.WaitCursor


        'Dimensione Griglia
        DimesionaGriglia()

        'INSERISCE NELLA GRIGLIA I DATI
        Dim SqlLiquidazioneIva As String = "Select TabellaParametriDocumenti.Tipologia, * FROM " _
                    & "(TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) " _
                    & " INNER JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento " _
                    & " where TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1 or TabellaParametriDocumenti.Tipologia = 'Autofattura' ORDER BY TabellaDocumenti.Indice DESC"
        ' The query keeps documents whose parameters have CreaCredito = 1, CreaDebito = 1 or
        ' Tipologia 'Autofattura', so every loaded row falls into at least one of these three
        ' cases. Tipologia is selected explicitly as well as through *. It is read later either
        ' unqualified or as TabellaParametriDocumenti.Tipologia, depending on g_ArchivioinCloud.
        RiempiGriglia.CommandText = SqlLiquidazioneIva
        RiempiGriglia.Connection = ConnessioneDB
        Dim RsLiquidazioneIva As OleDb.OleDbDataReader = RiempiGriglia.ExecuteReader
        ' With no rows the loop is skipped and the grid stays empty. The reader is still closed,
        ' and the VAT lines grid is still loaded below.
        If RsLiquidazioneIva.HasRows Then                 'se ci sono righe
            While RsLiquidazioneIva.Read                  'leggo riga per riga i risultati di righe

                'Inserisce nuova Riga
                Griglia.Rows.Add(1)

                '- COLONNA 0
                Select Case RsLiquidazioneIva("DocumentoDaTerzi") = 0
                    Case True   'Documento Normale
                        ' For own documents, the description joins type, number and series with no
                        ' separator between number and series. For example, type "Fattura", number
                        ' 12 and series "B" give "Fattura n° 12B del " followed by the date.
                        Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = RsLiquidazioneIva("TipoDocumento") & " n° " & RsLiquidazioneIva("NumeroDocumento") & RsLiquidazioneIva("SerieDocumento") & " del " & RsLiquidazioneIva("DataDocumento")
                    Case False  'Documento da Terzi
                        ' Third-party documents show their external reference instead, and a null
                        ' or empty Riferimento leaves the description blank. The DBNull test comes
                        ' first because comparing DBNull with "" through the late-bound <>
                        ' operator throws.
                        If Not IsDBNull(RsLiquidazioneIva("Riferimento")) Then
                            If RsLiquidazioneIva("Riferimento") <> "" Then
                                Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = RsLiquidazioneIva("Riferimento") & " n° " & RsLiquidazioneIva("NumeroRiferimento") & " del " & RsLiquidazioneIva("DataRiferimento")
                            Else
                                Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ""
                            End If
                        Else
                            Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ""
                        End If
                End Select
                '- COLONNA 1
                If g_ArchivioinCloud = True Then
                    ' In cloud mode the reader's column names are read unqualified. Otherwise the
                    ' document index is read as TabellaDocumenti.Indice, and the same split
                    ' applies to Tipologia below.
                    Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = RsLiquidazioneIva("Indice") 'IdDocumento 
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = RsLiquidazioneIva("TabellaDocumenti.Indice") 'IdDocumento 
                End If
                '- COLONNA 2
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = RsLiquidazioneIva("TotaleIva") 'Totale Iva
                '- COLONNA 3
                Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = RsLiquidazioneIva("TotaleImponibile") 'Totale Imponibile
                '- COLONNA 4
                Griglia.Rows(Griglia.RowCount - 1).Cells(4).Value = RsLiquidazioneIva("TotaleDocumento") 'Totale Documento
                '- COLONNA 5
                Griglia.Rows(Griglia.RowCount - 1).Cells(5).Value = RsLiquidazioneIva("EsigibilitaIva") 'Esigibilità
                '- COLONNA 7
                Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = RsLiquidazioneIva("SplitPayment") 'S.P.
                '- COLONNA 8
                If g_ArchivioinCloud = True Then
                    ' Self-invoices (Autofattura) show the reference to the original document in
                    ' place of the customer name. This text is what the rebuild saves in the
                    ' Cliente field.
                    If RsLiquidazioneIva("Tipologia") = "Autofattura" Then 'Ragione Sociale del Cliente
                        Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = "rif. " & RsLiquidazioneIva("Riferimento") & " N° " & RsLiquidazioneIva("NumeroRiferimento") & " del " & RsLiquidazioneIva("DataRiferimento")
                    Else
                        Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = RsLiquidazioneIva("RagioneSociale") 'Ragione Sociale del Cliente
                    End If
                Else
                    If RsLiquidazioneIva("TabellaParametriDocumenti.Tipologia") = "Autofattura" Then 'Ragione Sociale del Cliente
                        Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = "rif. " & RsLiquidazioneIva("Riferimento") & " N° " & RsLiquidazioneIva("NumeroRiferimento") & " del " & RsLiquidazioneIva("DataRiferimento")
                    Else
                        Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = RsLiquidazioneIva("RagioneSociale") 'Ragione Sociale del Cliente
                    End If
                End If

                '- COLONNA 9
                Select Case Not IsDBNull(RsLiquidazioneIva("DataLiquidazioneIva")) 'Data Documento
                    Case True
                        ' The VAT settlement date is preferred and formatted as a short date. When
                        ' it is null, the raw document date is used instead. The rebuild passes
                        ' either value through DateValue and saves it as DataLiquidazioneIva.
                        Griglia.Rows(Griglia.RowCount - 1).Cells(9).Value = FormatDateTime(RsLiquidazioneIva("DataLiquidazioneIva"), DateFormat.ShortDate)
                    Case False
                        Griglia.Rows(Griglia.RowCount - 1).Cells(9).Value = RsLiquidazioneIva("DataDocumento")
                End Select
                '- COLONNA 10
                Select Case RsLiquidazioneIva("RegistroIva") 'Registro Iva
                    ' The register name becomes the singular label saved as Tipo. The rebuild
                    ' tests the exact labels "Vendita" and "Corrispettivo" to put the VAT in
                    ' IvaADebito. Any other label, including "", sends it to IvaACredito.
                    Case "Acquisti" : Griglia.Rows(Griglia.RowCount - 1).Cells(10).Value = "Acquisto"
                    Case "Vendite" : Griglia.Rows(Griglia.RowCount - 1).Cells(10).Value = "Vendita"
                    Case "Corrispettivi" : Griglia.Rows(Griglia.RowCount - 1).Cells(10).Value = "Corrispettivo"
                    Case Else : Griglia.Rows(Griglia.RowCount - 1).Cells(10).Value = ""
                End Select
                '- COLONNA 11
                Griglia.Rows(Griglia.RowCount - 1).Cells(11).Value = RsLiquidazioneIva("CreaCredito") 'Crea Credito
                '- COLONNA 12
                Griglia.Rows(Griglia.RowCount - 1).Cells(12).Value = RsLiquidazioneIva("CreaDebito") 'Crea Debito
                '- COLONNA 13
                Select Case Not IsDBNull(RsLiquidazioneIva("Riferimento")) 'Riferimento
                    ' Same reference text as column 0 uses for third-party documents, but filled
                    ' for every document with a non-empty Riferimento. It is saved as
                    ' RiferimentoInterno.
                    Case True
                        Select Case RsLiquidazioneIva("Riferimento") <> ""
                            Case True
                                Griglia.Rows(Griglia.RowCount - 1).Cells(13).Value = RsLiquidazioneIva("Riferimento") & " n° " & RsLiquidazioneIva("NumeroRiferimento") & " del " & RsLiquidazioneIva("DataRiferimento")
                            Case False
                                Griglia.Rows(Griglia.RowCount - 1).Cells(13).Value = ""
                        End Select
                    Case False
                        Griglia.Rows(Griglia.RowCount - 1).Cells(13).Value = ""
                End Select
                '- COLONNA 14
                Griglia.Rows(Griglia.RowCount - 1).Cells(14).Value = RsLiquidazioneIva("TipoDocumento") 'Documento Associato
                '- COLONNA 15
                Griglia.Rows(Griglia.RowCount - 1).Cells(15).Value = RsLiquidazioneIva("NumeroDocumento") 'numero
                '- COLONNA 16
                Griglia.Rows(Griglia.RowCount - 1).Cells(16).Value = RsLiquidazioneIva("SerieDocumento") 'serie
                '- COLONNA 17
                Griglia.Rows(Griglia.RowCount - 1).Cells(17).Value = FormatDateTime(RsLiquidazioneIva("DataDocumento"), DateFormat.ShortDate) 'Data Documento
                '- COLONNA 18
                Griglia.Rows(Griglia.RowCount - 1).Cells(18).Value = RsLiquidazioneIva("DocumentoDaTerzi") 'DocumentoDaTerzi
                '- COLONNA 19
                If g_ArchivioinCloud = True Then
                    Griglia.Rows(Griglia.RowCount - 1).Cells(19).Value = RsLiquidazioneIva("Tipologia") 'Tipo Documento                
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(19).Value = RsLiquidazioneIva("TabellaParametriDocumenti.Tipologia") 'Tipo Documento
                End If
                '- COLONNA 20
                Griglia.Rows(Griglia.RowCount - 1).Cells(20).Value = RsLiquidazioneIva("NettoDaPagare") 'Totale Da Pagare

            End While
        End If

        'Chiude RsLiquidazioneIva
        RsLiquidazioneIva.Close()

        'Aggiorna AggiornaGrigliaIvaDocumenti
        AggiornaGrigliaIvaDocumenti()

        'Visibilità
        Griglia.Visible = True
        ' The label and the progress bar maximum both use RowCount, so the rebuild's
        ' one-step-per-row increment ends exactly at the maximum.
        NumeroRecord.Text = Griglia.RowCount
        Griglia.ClearSelection()
        ' The value is reset before the maximum changes, so each reload starts the bar empty.
        ProgressBarMenu.Value = 0
        ProgressBarMenu.Maximum = Griglia.RowCount
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' After confirmation, empties TabellaLiquidazioneIva and re-creates one 'Documento' movement
    ''' per Griglia row, reading every value from the grid cells rather than from the database. The
    ''' delete runs first and each insert runs separately, so the table holds only the rows written
    ''' so far until the loop ends. When done, it flags the VAT register for refresh, writes "NO"
    ''' under EseguireRiallineamentoRegistroIva, logs the operation unless logging is disabled, and
    ''' redraws F_PrimoAvvio.
    ''' </summary>
    Private Sub RiallineaSituazione_Click(sender As Object, e As EventArgs) Handles RiallineaSituazione.Click

        'Dichiarazione
        Dim RiempiGriglia As New OleDb.OleDbCommand

        'Conferma
        If MsgBox("Attenzione, riallineare la liquidazione iva in base ai documenti creati e le loro attuali regole di comportamento?", vbQuestion + vbYesNo) = vbNo Then Exit Sub

        'SVUOTA TUTTA LA TABELLA PER POTERE RICARICARE LA LIQUIDAZIONE IVA
        g_Comando = "DELETE From TabellaLiquidazioneIva Where Indice > 0 "
        ' Every row with Indice > 0 is removed, whatever its TipoMovimento, while the loop below
        ' re-creates only 'Documento' movements.
        RiempiGriglia.CommandText = g_Comando
        RiempiGriglia.Connection = ConnessioneDB
        RiempiGriglia.ExecuteNonQuery()
        RiempiGriglia.Dispose()
        ' DoEvents lets the form repaint after the confirmation box closes, before the form is
        ' disabled for the long loop.
        Application.DoEvents()

        'Prepara Ricarimento
        Me.Cursor = Cursors.WaitCursor
        ' Disabling the form blocks further clicks, including a second rebuild, while rows are
        ' inserted. It is enabled again only after the loop.
        Me.Enabled = False

        Dim ImportoACreditoDebito As Double
        Dim ImportoNetto As Double
        ' Each pass builds one INSERT in the shared g_Comando string. The first eight values come
        ' straight from cells, followed by four amounts whose signs and target columns depend on
        ' the flags. Then come esigibilità, the fixed type 'Documento', the settlement date and
        ' the split payment flag.
        For IndexRiga As Integer = 0 To Griglia.RowCount - 1 Step 1

            ImportoACreditoDebito = 0

            'INSERISCE RECORD
            g_Comando = "INSERT INTO TabellaLiquidazioneIva (IndiceDocumento, Tipo, RiferimentoInterno, Documento, Numero, Serie, Data, Cliente, Totale, Iva, IvaADebito, IvaACredito, EsigibilitaIva, TipoMovimento, DataLiquidazioneIva, SplitPayment) "
            g_Comando &= "VALUES ("
            ' Val returns 0 for an empty or non-numeric ID, so such a row would be saved with
            ' IndiceDocumento 0.
            g_Comando &= "" & Val(Griglia.Rows(IndexRiga).Cells(1).FormattedValue) & ", " 'IndiceDocumento
            g_Comando &= "'" & ConvertiInStringa(Griglia.Rows(IndexRiga).Cells(10).FormattedValue) & "', " 'Tipo
            g_Comando &= "'" & ConvertiInStringa(Griglia.Rows(IndexRiga).Cells(13).FormattedValue) & "', " 'RiferimentoInterno
            g_Comando &= "'" & ConvertiInStringa(Griglia.Rows(IndexRiga).Cells(14).FormattedValue) & "', " 'Documento
            g_Comando &= "'" & ConvertiInStringa(Griglia.Rows(IndexRiga).Cells(15).FormattedValue) & "', " 'Numero
            g_Comando &= "'" & ConvertiInStringa(Griglia.Rows(IndexRiga).Cells(16).FormattedValue) & "', " 'Serie
            ' DateValue parses the short-date text of column 17. The resulting date is turned back
            ' into text by the concatenation and placed inside quotes.
            g_Comando &= "'" & DateValue(Griglia.Rows(IndexRiga).Cells(17).FormattedValue) & "', " 'Data
            g_Comando &= "'" & ConvertiInStringa(Griglia.Rows(IndexRiga).Cells(8).FormattedValue) & "', " 'Cliente

            ' The net amount in column 20 is used when it is non-zero, otherwise the document
            ' total. For example, Netto 0 and Totale Documento 122.00 give ImportoNetto 122.00.
            If ConvertiInNumeroPerDB(Griglia.Rows(IndexRiga).Cells(20).FormattedValue) <> 0 Then
                ImportoNetto = ConvertiInNumeroPerDB(Griglia.Rows(IndexRiga).Cells(20).FormattedValue) 'Totale da Salvare
            Else
                ImportoNetto = ConvertiInNumeroPerDB(Griglia.Rows(IndexRiga).Cells(4).FormattedValue) 'Totale da Salvare
            End If

            'TotaleIvaACreditoDebito
            If Val(Griglia.Rows(IndexRiga).Cells(7).FormattedValue) = 1 Then
                ImportoACreditoDebito = 0
            Else
                'Calcola Importo Iva Credito/Debito
                ImportoACreditoDebito = CalcolaTotaleIvaACreditoDebito(Val(Griglia.Rows(IndexRiga).Cells(1).FormattedValue))
            End If


            'DOCUMENTO DA TERZI
            If Val(Griglia.Rows(IndexRiga).Cells(18).FormattedValue) = 1 Then

                If Val(Griglia.Rows(IndexRiga).Cells(12).FormattedValue) = 1 Then

                    'Importo Totale Documento
                    g_Comando &= "" & Str$(ImportoNetto) & ", "

                    'Importo Totale Iva
                    g_Comando &= "" & Str$(ConvertiInNumeroPerDB(Griglia.Rows(IndexRiga).Cells(2).FormattedValue)) & ", " 'Iva

                    'TotaleIvaACreditoDebito
                    If Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Vendita" Or Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Corrispettivo" Then
                        g_Comando &= "" & Str$(ImportoACreditoDebito) & ", "
                        g_Comando &= "null, "
                    Else
                        g_Comando &= "null, "
                        g_Comando &= "" & Str$(ImportoACreditoDebito) & ", "
                    End If

                Else

                    'Importo Totale Documento
                    g_Comando &= "" & Str$(ImportoNetto * -1) & ", "

                    'Importo Totale Iva
                    g_Comando &= "" & Str$(ConvertiInNumeroPerDB(Griglia.Rows(IndexRiga).Cells(2).FormattedValue) * -1) & ", " 'Iva

                    'TotaleIvaACreditoDebito
                    If Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Vendita" Or Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Corrispettivo" Then
                        g_Comando &= "" & Str$(ImportoACreditoDebito * -1) & ", "
                        g_Comando &= "null, "
                    Else
                        g_Comando &= "null, "
                        g_Comando &= "" & Str$(ImportoACreditoDebito * -1) & ", "
                    End If

                End If

            Else

                'Verifica SE IL DOCUMENTO PRODUCE:
                If Val(Griglia.Rows(IndexRiga).Cells(11).FormattedValue) = 1 Or ConvertiInStringa(Griglia.Rows(IndexRiga).Cells(19).FormattedValue) = "Autofattura" Then
                    'PRODUCE IVA A CREDITO

                    'Verifica se autofattura
                    If ConvertiInStringa(Griglia.Rows(IndexRiga).Cells(19).FormattedValue) = "Autofattura" Then

                        'Importo Totale Documento
                        g_Comando &= "" & Str$(ImportoNetto) & ", "

                        'Importo Totale Iva
                        g_Comando &= "" & Str$(ConvertiInNumeroPerDB(Griglia.Rows(IndexRiga).Cells(2).FormattedValue)) & ", " 'Iva

                        'TotaleIvaACreditoDebito
                        If Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Vendita" Or Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Corrispettivo" Then
                            ' For own documents, CreaCredito = 1 or type Autofattura produce
                            ' positive amounts, placed by register exactly as in the third-party
                            ' branch.
                            g_Comando &= "" & Str$(ImportoACreditoDebito) & ", "
                            g_Comando &= "null, "
                        Else
                            g_Comando &= "null, "
                            g_Comando &= "" & Str$(ImportoACreditoDebito) & ", "
                        End If

                    Else

                        'Importo Totale Documento
                        g_Comando &= "" & Str$(ImportoNetto) & ", "

                        'Importo Totale Iva
                        g_Comando &= "" & Str$(ConvertiInNumeroPerDB(Griglia.Rows(IndexRiga).Cells(2).FormattedValue)) & ", " 'Iva

                        'TotaleIvaACreditoDebito
                        If Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Vendita" Or Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Corrispettivo" Then
                            g_Comando &= "" & Str$(ImportoACreditoDebito) & ", "
                            g_Comando &= "null, "
                        Else
                            g_Comando &= "null, "
                            g_Comando &= "" & Str$(ImportoACreditoDebito) & ", "
                        End If

                    End If

                Else
                    'NON PRODUCE IVA A CREDITO
                    'PRODUCE IVA A DEBITO: L'IMPORTO VIENE INSERITO IN NEGATIVO

                    'Verifica SE IL DOCUMENTO PRODUCE DEBITO
                    If Val(Griglia.Rows(IndexRiga).Cells(12).FormattedValue) = 1 Then

                        'Importo Totale Documento
                        g_Comando &= "" & Str$(ImportoNetto * -1) & ", "

                        'Importo Totale Iva
                        g_Comando &= "" & Str$(ConvertiInNumeroPerDB(Griglia.Rows(IndexRiga).Cells(2).FormattedValue) * -1) & ", " 'Iva

                        'TotaleIvaACreditoDebito
                        If Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Vendita" Or Griglia.Rows(IndexRiga).Cells(10).FormattedValue = "Corrispettivo" Then
                            ' All four amounts are negated here. For example, a sale with total
                            ' 122.00 and deductible VAT 22.00 gives -122, -22, -22 in IvaADebito
                            ' and null in IvaACredito. The loading query only returns documents
                            ' with CreaCredito = 1, CreaDebito = 1 or Autofattura, so a loaded row
                            ' that is neither credit nor Autofattura reaches this test with
                            ' CreaDebito = 1.
                            g_Comando &= "" & Str$(ImportoACreditoDebito * -1) & ", "
                            g_Comando &= "null, "
                        Else
                            g_Comando &= "null, "
                            g_Comando &= "" & Str$(ImportoACreditoDebito * -1) & ", "
                        End If

                    End If

                End If

            End If

            ' These trailing values follow the amount block for every row. Esigibilità is quoted
            ' text, and TipoMovimento is always 'Documento'.
            g_Comando &= "'" & ConvertiInStringa(Griglia.Rows(IndexRiga).Cells(5).FormattedValue) & "', " 'esigibilità iva
            g_Comando &= "'Documento', " 'tipo movimento
            ' Column 9 holds the settlement date when the document has one and the document date
            ' otherwise.
            g_Comando &= "'" & DateValue(Griglia.Rows(IndexRiga).Cells(9).FormattedValue) & "', " 'Data Liquidazione Iva
            ' The split payment flag closes the VALUES list unquoted, and Val turns an empty cell
            ' into 0.
            g_Comando &= "" & Val(Griglia.Rows(IndexRiga).Cells(7).FormattedValue) & " " 'splitpayment
            g_Comando &= ")"

            'Archivio Cloud
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

            'Aggiorna Campo di Riepilogo
            RiempiGriglia.CommandText = g_Comando
            ' In cloud mode the finished statement goes through TraduciQueryPerSQL before it runs.
            ' The same command object carries a new text for each row.
            RiempiGriglia.Connection = ConnessioneDB
            RiempiGriglia.ExecuteNonQuery()
            RiempiGriglia.Dispose()

            'Seleziona Spunta
            Griglia.Rows(IndexRiga).Cells(6).Value = ImmagineSelezione.Image

            'Progress Bar +1
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1

        Next

        'Segnala aggiornamento registro iva
        g_AggiornaRegistroIvaPerModificaDocumento = True

        'Operazione Conclusa
        Me.Enabled = True
        ' Writes "NO" under the EseguireRiallineamentoRegistroIva key once every row has been
        ' inserted.
        ScriviVarString("EseguireRiallineamentoRegistroIva", "NO")

        'Log
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Riallineamento registro iva", False)

        'Ricarica Cruscotto
        F_PrimoAvvio.DisegnaForm()

        'Visibilità
        Me.Cursor = Cursors.Default

        'Messaggio
        MsgBox("Riallineamento eseguito con successo!", MsgBoxStyle.Information)

        'Progress Bar = 0 
        ProgressBarMenu.Value = 0

    End Sub

    ''' <summary>
    ''' This handler and the SelectionChanged one both clear any selection, so the grid never shows
    ''' a highlighted row.
    ''' </summary>
    Private Sub Griglia_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseUp

        'Elimina Righe Evidenziate
        Griglia.ClearSelection()

    End Sub

    ''' <summary>
    ''' Clearing here also removes selections made from the keyboard, which MouseUp alone would not
    ''' catch.
    ''' </summary>
    Private Sub Griglia_SelectionChanged(sender As Object, e As EventArgs) Handles Griglia.SelectionChanged

        'Elimina Righe Evidenziate
        Griglia.ClearSelection()

    End Sub

    ''' <summary>
    ''' Loads every VAT line of the qualifying documents into GrigliaIvaDocumenti through a DataSet
    ''' and binds five explicitly defined columns. CalcolaTotaleIvaACreditoDebito reads cells by
    ''' position (1 = IndiceDocumento, 2 = Codice, 4 = Importo), so the insertion order below must
    ''' stay in step. On any exception the message is shown and the method returns before hiding
    ''' column 0.
    ''' </summary>
    Sub AggiornaGrigliaIvaDocumenti()


        GrigliaIvaDocumenti.DataSource = Nothing
        GrigliaIvaDocumenti.RowCount = 1
        GrigliaIvaDocumenti.ColumnCount = 0
        GrigliaIvaDocumenti.Refresh()
        ' Without this, binding would add a column for every field of the joined query after the
        ' five defined ones.
        GrigliaIvaDocumenti.AutoGenerateColumns = False 'impedisce di creare le colonne automaticamente

        ' Same filter as the document query, applied to VAT lines joined to their document,
        ' document type and parameters, ordered by document index descending.
        Dim SqlGrigiliaLiquidazioneIva As String = "Select * FROM ((TabellaIvaDelDocumento LEFT JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaIvaDelDocumento.CodiceDocumento) " _
                                                & " INNER JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaIvaDelDocumento.CodiceDocumento) " _
                                                & " INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaIvaDelDocumento.IndiceDocumento " _
                                                & " where TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1 or TabellaParametriDocumenti.Tipologia = 'Autofattura' ORDER BY TabellaIvaDelDocumento.IndiceDocumento DESC"

        Try

            Dim DS As New DataSet
            Dim DA As New OleDb.OleDbDataAdapter(SqlGrigiliaLiquidazioneIva, ConnessioneDB)
            DA.Fill(DS, "TabellaIvaDelDocumento")

            Dim Indice As New DataGridViewTextBoxColumn
            With Indice
                .DataPropertyName = "Indice"
                .HeaderText = "Indice"
                .Name = "Indice"
            End With

            Dim Numero As Integer = 1

            Dim IDDocumento As New DataGridViewTextBoxColumn
            With IDDocumento
                .DataPropertyName = "IndiceDocumento"
                .HeaderText = "IndiceDocumento"
                .Name = "IndiceDocumento"
                .Width = 100
            End With


            Dim Codice As New DataGridViewTextBoxColumn
            ' With Access, the VAT line code is bound by the table-qualified name
            ' TabellaIvaDelDocumento.Codice, because TabellaTipiDiDocumenti in the join also has a
            ' Codice column. In cloud mode the plain name is used.
            If g_ArchivioinCloud = True Then
                With Codice
                    .DataPropertyName = "Codice"
                    .HeaderText = "Codice"
                    .Name = "Codice"
                End With
            Else
                With Codice
                    .DataPropertyName = "TabellaIvaDelDocumento.Codice"
                    .HeaderText = "Codice"
                    .Name = "TabellaIvaDelDocumento.Codice"
                End With
            End If
            With Codice
                .Width = 100
            End With

            Dim Valore As New DataGridViewTextBoxColumn
            With Valore
                .DataPropertyName = "Valore"
                .HeaderText = "Valore"
                .Name = "Valore"
                .Width = 100
            End With

            Dim Importo As New DataGridViewTextBoxColumn
            With Importo
                .DataPropertyName = "Importo"
                .HeaderText = "Importo"
                .Name = "Importo"
                .Width = 100
            End With

            GrigliaIvaDocumenti.Columns.Insert(0, Indice)
            GrigliaIvaDocumenti.Columns.Insert(1, IDDocumento)
            GrigliaIvaDocumenti.Columns.Insert(2, Codice)
            GrigliaIvaDocumenti.Columns.Insert(3, Valore)
            GrigliaIvaDocumenti.Columns.Insert(4, Importo)

            ' The default view of the filled table becomes the data source, and each defined
            ' column picks its field through DataPropertyName.
            GrigliaIvaDocumenti.DataSource = DS.Tables("TabellaIvaDelDocumento").DefaultView

        Catch ex As Exception
            'raccolta degli eventuali errori. Li visualizza e basta
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
        End Try

        'Imposta Colonne
        GrigliaIvaDocumenti.Columns(0).Visible = False

        'Elimina righe evidenziate
        GrigliaIvaDocumenti.ClearSelection()

    End Sub

    ''' <summary>
    ''' Restituisce l'importo a credito o debito in base ai movimenti iva
    ''' </summary>
    ''' <param name="IndiceDocumentoTMP">Indice del documento da leggere sulla tabella iva documenti</param>
    Function CalcolaTotaleIvaACreditoDebito(ByVal IndiceDocumentoTMP As Long) As Double

        'Dichiarazioni
        Dim IvaACreditoDebito As Double
        ' Scans every row of GrigliaIvaDocumenti and keeps those whose IndiceDocumento (cell 1)
        ' equals the given index. For each, it adds Importo (cell 4) divided by 100 and multiplied
        ' by the deduction percentage of its Codice (cell 2). For example, lines of 22.00 at 100%
        ' and 10.00 at 40% give 22 + 4 = 26.00. With no matching line the result stays 0.
        IvaACreditoDebito = 0
        ' GrigliaIvaDocumenti must already be loaded by AggiornaGrigliaIvaDocumenti. The scan runs
        ' over all VAT lines once per document, so the cost grows with the number of documents
        ' times the number of lines.
        Dim PercentualeDetrazione As Double


        'SELEZIONE LE RIGHE CHE CI INTERESSANO
        'Colonne: Indice, IndiceDocumento, Codice, Valore, Importo

        'Scorre Griglia Registro Iva
        For Z As Integer = 0 To GrigliaIvaDocumenti.RowCount - 1 Step 1

            'Legge Valori nella Griglia
            If Val(GrigliaIvaDocumenti.Rows(Z).Cells(1).Value) = IndiceDocumentoTMP Then

                'Ottiene la percentuale detrazione del codice iva
                PercentualeDetrazione = TrovaPercentualeDetrazioneCodiceIva(GrigliaIvaDocumenti.Rows(Z).Cells(2).FormattedValue)

                'Somma Iva detraibile
                IvaACreditoDebito = IvaACreditoDebito + _
                                        ((ConvertiInNumeroPerDB(GrigliaIvaDocumenti.Rows(Z).Cells(4).FormattedValue) / 100) * PercentualeDetrazione) 'Importo

            End If

        Next

        'Restituisce l'importo calcolato
        Return IvaACreditoDebito

    End Function

End Class
