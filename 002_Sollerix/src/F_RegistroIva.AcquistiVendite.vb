' Builds and fills the VAT register grid of the form. DimensionaGriglia resets Griglia into an
' unbound ten-column layout. InserisciAcquisti and InserisciVendite each read purchase or sale
' documents of one VAT chargeability from TabellaLiquidazioneIva. Each appends a grey section
' heading row and then one row per document, and adds the VAT amounts to running totals. The grid
' must be laid out before either filler runs, because both write cells by index 0 to 9 and nothing
' here resets the totals, so repeated calls keep adding to them.
Imports System.Data.OleDb

Partial Public Class F_RegistroIva
    Inherits System.Windows.Forms.Form

#Region " Variabili globali interne "

#End Region

#Region " Procedure e funzioni interne "

    ''' <summary>
    ''' Rebuilds the grid from scratch: it is hidden while columns change, unbound from any
    ''' DataSource, and AutoGenerateColumns is off so only the columns created here exist. Resulting
    ''' index map used by the fillers: 0 icon, 1 hidden document index, 2 description, 3 total, 4
    ''' VAT, 5 paid, 6 % paid, 7 VAT due, 8 VAT credit, 9 hidden row type.
    ''' </summary>
    Public Sub DimensionaGriglia()
        Griglia.Visible = False
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1 '*** Questa dice che deve tenere soltanto la prima riga vuota...
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        Griglia.AutoGenerateColumns = False
        ' Image column whose default image is ImmagineApriDoc, so every document row shows it;
        ' heading rows overwrite cell 0 with ImmagineBianca. The empty Name means this column
        ' cannot be looked up by name, only by index 0.
        Dim Colonna0 As New DataGridViewImageColumn
        Colonna0.Image = ImmagineApriDoc.Image
        Colonna0.DataPropertyName = ""
        Colonna0.HeaderText = ""
        Colonna0.Name = ""
        Colonna0.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Colonna0.Width = 25
        Dim ColonnaDocumenti1 As New DataGridViewTextBoxColumn
        ColonnaDocumenti1.HeaderText = "Indice documento"
        ColonnaDocumenti1.Width = 100
        Dim ColonnaDocumenti2 As New DataGridViewTextBoxColumn
        ColonnaDocumenti2.HeaderText = " "
        ColonnaDocumenti2.Width = 551
        ' With Fill the description column takes whatever width the fixed columns leave, so 551
        ' acts only as a starting size.
        ColonnaDocumenti2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Dim ColonnaDovuto As New DataGridViewTextBoxColumn
        ColonnaDovuto.HeaderText = "Dovuto"
        ColonnaDovuto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The fillers store text already rounded by FormatNumber, so the displayed digits come
        ' from that call rather than from this format string.
        ColonnaDovuto.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
        ColonnaDovuto.Width = 70
        Dim ColonnaIVA As New DataGridViewTextBoxColumn
        ColonnaIVA.HeaderText = "Iva"
        ColonnaIVA.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaIVA.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
        ColonnaIVA.Width = 60
        Dim ColonnaSaldato As New DataGridViewTextBoxColumn
        ColonnaSaldato.HeaderText = "Saldato"
        ColonnaSaldato.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaSaldato.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
        ' Paid and % paid share a white background, DimGray text and identical selection colours,
        ' so selecting a row does not highlight these cells.
        ColonnaSaldato.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ColonnaSaldato.DefaultCellStyle.BackColor = System.Drawing.Color.White
        ColonnaSaldato.DefaultCellStyle.ForeColor = System.Drawing.Color.DimGray
        ColonnaSaldato.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        ColonnaSaldato.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DimGray
        ColonnaSaldato.Width = 60
        Dim ColonnaPercSaldo As New DataGridViewTextBoxColumn
        ColonnaPercSaldo.HeaderText = "% Pag."
        ColonnaPercSaldo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColonnaPercSaldo.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ColonnaPercSaldo.DefaultCellStyle.BackColor = System.Drawing.Color.White
        ColonnaPercSaldo.DefaultCellStyle.ForeColor = System.Drawing.Color.DimGray
        ColonnaPercSaldo.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        ColonnaPercSaldo.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DimGray
        ColonnaPercSaldo.Width = 60
        Dim ColonnaIVADebito As New DataGridViewTextBoxColumn
        ColonnaIVADebito.HeaderText = "a Debito"
        ColonnaIVADebito.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaIVADebito.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
        ColonnaIVADebito.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ColonnaIVADebito.DefaultCellStyle.BackColor = System.Drawing.Color.White
        ' Due and credit columns copy their text colour from LabelADebito and LabelACredito, so
        ' grid amounts match the totals labels; selection colours equal the normal ones for the
        ' same reason as above.
        ColonnaIVADebito.DefaultCellStyle.ForeColor = Me.LabelADebito.ForeColor
        ColonnaIVADebito.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        ColonnaIVADebito.DefaultCellStyle.SelectionForeColor = Me.LabelADebito.ForeColor
        ColonnaIVADebito.Width = 80
        Dim ColonnaIVACredito As New DataGridViewTextBoxColumn
        ColonnaIVACredito.HeaderText = "a Credito"
        ColonnaIVACredito.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaIVACredito.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
        ColonnaIVACredito.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ColonnaIVACredito.DefaultCellStyle.BackColor = System.Drawing.Color.White
        ColonnaIVACredito.DefaultCellStyle.ForeColor = Me.LabelACredito.ForeColor
        ColonnaIVACredito.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        ColonnaIVACredito.DefaultCellStyle.SelectionForeColor = Me.LabelACredito.ForeColor
        ColonnaIVACredito.Width = 80
        Dim ColonnaTipo As New DataGridViewTextBoxColumn
        ColonnaTipo.HeaderText = "Tipo"
        ColonnaTipo.Width = 100
        ' Explicit insert positions fix the column order that InserisciAcquisti and
        ' InserisciVendite address by number; changing it here means changing every Cells(n) and
        ' Item(n, …) below.
        Griglia.Columns.Insert(0, Colonna0)
        Griglia.Columns.Insert(1, ColonnaDocumenti1)
        Griglia.Columns.Insert(2, ColonnaDocumenti2)
        Griglia.Columns.Insert(3, ColonnaDovuto)
        Griglia.Columns.Insert(4, ColonnaIVA)
        Griglia.Columns.Insert(5, ColonnaSaldato)
        Griglia.Columns.Insert(6, ColonnaPercSaldo)
        Griglia.Columns.Insert(7, ColonnaIVADebito)
        Griglia.Columns.Insert(8, ColonnaIVACredito)
        Griglia.Columns.Insert(9, ColonnaTipo)
        Griglia.Columns(1).Visible = False  '*** Colonna per inserire il valore dell'indice documento e successivamente ordinare la griglia...
        Griglia.Columns(9).Visible = False  '*** Colonna che serve per identificare la tipologia (Vendita, Acquisto, eccetera) di ogni riga inserita nella griglia...
        ' Header sorting is disabled because heading rows sit between document rows, and a
        ' click-sort would scatter them away from their section.
        For Colonna As Integer = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(Colonna).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Griglia.Visible = True
    End Sub

    ''' <summary>
    ''' Tipo "Immediata" selects immediate-chargeability purchases; any other value selects
    ''' 'Differita'. Only documents with a non-null IvaACredito are read, and QueryGenerale()
    ''' appends the further filters after the fixed conditions. ConnessioneDB must already be open
    ''' when this runs.
    ''' </summary>
    Public Sub InserisciAcquisti(ByVal Tipo As String)
        Dim Comando As New OleDbCommand
        If Tipo = "Immediata" Then
            g_Comando = "Select * FROM TabellaLiquidazioneIva where not isnull(IvaACredito) and Tipo = 'Acquisto' and EsigibilitaIva = 'Immediata' and TipoMovimento = 'Documento' " & QueryGenerale()
        Else
            g_Comando = "Select * FROM TabellaLiquidazioneIva where not isnull(IvaACredito) and Tipo = 'Acquisto' and EsigibilitaIva = 'Differita' and TipoMovimento = 'Documento' " & QueryGenerale()
        End If
        ' Rows are ordered by DataLiquidazioneIva and then Numero, both descending when
        ' OrdinamentoDecrescente is checked, so the grid order follows the checkbox.
        If OrdinamentoDecrescente.Checked = True Then g_Comando += " ORDER BY DataLiquidazioneIva DESC, Numero DESC " Else g_Comando += " ORDER BY DataLiquidazioneIva, Numero "
        ' For the cloud archive the Access-style text in the shared g_Comando is passed through
        ' TraduciQueryPerSQL before it is executed.
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        ' The reader is opened before Try, so an ExecuteReader failure leaves nothing to close,
        ' while the Finally closes the reader even if filling the grid throws midway.
        Dim Leggi As OleDbDataReader = Comando.ExecuteReader
        Try
        ' An empty result adds no heading row, no document rows and nothing to the totals, so a
        ' section with no documents simply does not appear.
        If Leggi.HasRows = True Then
            ' Every write below targets Griglia.RowCount - 1, the row just appended by
            ' Rows.Add(1), so the add must always come before the cell writes.
            Griglia.Rows.Add(1)
            If Tipo = "Immediata" Then
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = "« Acquisti con iva ad esigibilità immediata »"
                Griglia.Item(2, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.DimGray
            Else
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = "« Acquisti con iva ad esigibilità differita »"
                Griglia.Item(2, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.DimGray
            End If
            Griglia.Item(2, Griglia.RowCount - 1).Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Italic Or FontStyle.Bold)
            Griglia.Rows(Griglia.RowCount - 1).Height = 30
            Griglia.Rows(Griglia.RowCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            ' The blank image replaces the column's open-document icon, so heading rows show no
            ' icon.
            Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ImmagineBianca.Image
            Do Until Leggi.Read = False
                ' Each field is assigned straight to a String; a DBNull in any of them raises a
                ' cast error, which ends the fill at that row after the Finally has closed the
                ' reader.
                Dim IndiceDocumento As String = Leggi("IndiceDocumento")
                Dim Documento As String
                Dim RiferimentoInterno As String
                Dim Numero As String
                Dim Data As String
                Dim Cliente As String
                RiferimentoInterno = ""
                RiferimentoInterno = Leggi("RiferimentoInterno")
                Documento = Leggi("Documento")
                Numero = Leggi("Numero")
                Data = Leggi("Data")
                Cliente = Leggi("Cliente")
                ' Example: Documento "Fattura", Numero "12", Data D, Cliente C and
                ' RiferimentoInterno R give "Fattura n° 12 del D  -  C (R)".
                Dim TestoDocumento As String = Documento & " n° " & Numero & " del " & Data & "  -  " & Cliente & " (" & RiferimentoInterno & ")"
                ' FormatNumber rounds to g_DecimaliValuta decimals using the system separators;
                ' with 2 decimals, 1234.5 is shown as 1234.50 with grouping.
                Dim Totale As String = FormatNumber(Leggi("Totale"), g_DecimaliValuta)
                Dim IVA As String = FormatNumber(Leggi("Iva"), g_DecimaliValuta)
                ' These three stay empty, so immediate purchase rows get blank paid, % paid and
                ' due cells.
                Dim Data1A As String = ""
                Dim Data2A As String = ""
                Dim Saldata As String = ""
                Dim IVACredito As String = FormatNumber(Leggi("IvaACredito"), g_DecimaliValuta)
                ' Immediate VAT is added to both TotaleACreditoTMP and TotaleAcquistiTMP, while
                ' deferred VAT goes only to g_IvaAcquistiRegistrate and so never reaches the
                ' credit total. The sums use the unrounded database values, while the grid shows
                ' the rounded text.
                If Tipo = "Immediata" Then
                    TotaleACreditoTMP += Leggi("IvaACredito")
                    TotaleAcquistiTMP += Leggi("IvaACredito")
                Else
                    g_IvaAcquistiRegistrate += Leggi("IvaACredito")
                End If
                Griglia.Rows.Add(1)
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = IndiceDocumento
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = TestoDocumento
                Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = Totale
                Griglia.Rows(Griglia.RowCount - 1).Cells(4).Value = IVA
                ' Immediate rows put credit VAT in column 8 in the column colour, turned light
                ' grey when it converts to zero. Deferred rows also use column 8 but always in
                ' smaller bold light grey, setting them apart from amounts counted in the credit
                ' total.
                If Tipo = "Immediata" Then
                    Griglia.Rows(Griglia.RowCount - 1).Cells(5).Value = Data1A
                    Griglia.Rows(Griglia.RowCount - 1).Cells(6).Value = Data2A
                    Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = Saldata
                    If ConvertiInNumeroPerDB(Saldata) = 0 Then Griglia.Item(7, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.LightGray
                    Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = IVACredito
                    If ConvertiInNumeroPerDB(IVACredito) = 0 Then Griglia.Item(8, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.LightGray
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = IVACredito
                    Griglia.Item(8, Griglia.RowCount - 1).Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                    Griglia.Item(8, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.LightGray
                End If
                ' The hidden column 9 marks document rows as "Acquisto"; heading rows leave it
                ' empty, which lets row types be told apart later.
                Griglia.Rows(Griglia.RowCount - 1).Cells(9).Value = "Acquisto"
            Loop
        End If
        Finally
        Leggi.Close()
        End Try
    End Sub

    '**********************************************************************************************************************************************
    '**********************************************************************************************************************************************

    Public Sub InserisciVendite(ByVal Tipo As String)
        ' Same flow as InserisciAcquisti for sales: it reads documents with a non-null IvaADebito
        ' and Tipo 'Vendita', and Tipo "Immediata" chooses immediate chargeability while any other
        ' value chooses 'Differita'. ComandoAt and ComandoIn take no part in the queries below.
        Dim Comando As New OleDbCommand
        Dim ComandoAt As New OleDbCommand
        Dim ComandoIn As New OleDbCommand
        If Tipo = "Immediata" Then
            g_Comando = "Select * FROM TabellaLiquidazioneIva where not isnull(IvaADebito) and Tipo = 'Vendita' and EsigibilitaIva = 'Immediata' and TipoMovimento = 'Documento' " & QueryGenerale()
        Else
            g_Comando = "Select * FROM TabellaLiquidazioneIva where not isnull(IvaADebito) and Tipo = 'Vendita' and EsigibilitaIva = 'Differita' and TipoMovimento = 'Documento' " & QueryGenerale()
        End If
        ' Same ordering rule as for purchases, driven by OrdinamentoDecrescente, so both sections
        ' follow the one checkbox.
        If OrdinamentoDecrescente.Checked = True Then g_Comando += " ORDER BY DataLiquidazioneIva DESC, Numero DESC " Else g_Comando += " ORDER BY DataLiquidazioneIva, Numero "
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        ' The reader is opened outside Try and closed in Finally, exactly as in the purchases
        ' filler.
        Dim Leggi As OleDbDataReader = Comando.ExecuteReader
        Try
        ' No matching sales means no heading and no totals change; the heading row is added before
        ' any document row so it sits at the top of its section.
        If Leggi.HasRows = True Then
            Griglia.Rows.Add(1)
            If Tipo = "Immediata" Then
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = "« Vendite con iva ad esigibilità immediata »"
                Griglia.Item(2, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.DimGray
            Else
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = "« Vendite con iva ad esigibilità differita »"
                Griglia.Item(2, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.DimGray
            End If
            Griglia.Item(2, Griglia.RowCount - 1).Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Italic Or FontStyle.Bold)
            Griglia.Rows(Griglia.RowCount - 1).Height = 30
            Griglia.Rows(Griglia.RowCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ImmagineBianca.Image
            Do Until Leggi.Read = False
                Dim IndiceDocumento As String = Leggi("IndiceDocumento")
                Dim Documento As String
                Dim Numero As String
                Dim Serie As String
                Dim Data As String
                Dim Cliente As String
                Dim TestoDocumento As String
                Documento = Leggi("Documento")
                Numero = Leggi("Numero")
                ' Sales text also carries Serie, which purchases do not read; as there, a DBNull
                ' in any of these fields stops the fill with a cast error.
                Serie = Leggi("Serie")
                Data = Leggi("Data")
                Cliente = Leggi("Cliente")
                ' When SplitPayment equals 1 the text is marked; e.g. Documento "Fattura", Numero
                ' "7", Serie "A", Data D, Cliente C give "Fattura n° 7 A del D ("Split Payment")
                ' -  C", otherwise the same text without the mark.
                If Leggi("SplitPayment") = 1 Then TestoDocumento = Documento & " n° " & Numero & " " & Serie & " del " & Data & " (""Split Payment"")  -  " & Cliente Else TestoDocumento = Documento & " n° " & Numero & " " & Serie & " del " & Data & "  -  " & Cliente
                Dim Totale As String = FormatNumber(Leggi("Totale"), g_DecimaliValuta)
                Dim IVA As String = FormatNumber(Leggi("Iva"), g_DecimaliValuta)
                Dim Data1D As String = ""
                Dim Data2D As String = ""
                Dim IVADebito As String = FormatNumber(Leggi("IvaADebito"), g_DecimaliValuta)
                Dim IvaSaldata As String = ""
                ' Immediate VAT due adds to TotaleADebitoTMP and TotaleVenditeTMP; deferred VAT
                ' adds only to g_IvaVenditeRegistrate, mirroring the purchases split.
                If Tipo = "Immediata" Then
                    TotaleADebitoTMP += Leggi("IvaADebito")
                    TotaleVenditeTMP += Leggi("IvaADebito")
                Else
                    g_IvaVenditeRegistrate += Leggi("IvaADebito")
                End If
                Griglia.Rows.Add(1)
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = IndiceDocumento
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = TestoDocumento
                Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = Totale
                Griglia.Rows(Griglia.RowCount - 1).Cells(4).Value = IVA
                ' Immediate sales put VAT due in column 7 and the always-empty IvaSaldata in
                ' column 8, each turned light grey when it converts to zero. Deferred sales show
                ' VAT due in column 7 with the same fixed light grey bold style used for deferred
                ' purchases.
                If Tipo = "Immediata" Then
                    Griglia.Rows(Griglia.RowCount - 1).Cells(5).Value = Data1D
                    Griglia.Rows(Griglia.RowCount - 1).Cells(6).Value = Data2D
                    Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = IVADebito
                    If ConvertiInNumeroPerDB(IVADebito) = 0 Then Griglia.Item(7, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.LightGray
                    Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = IvaSaldata
                    If ConvertiInNumeroPerDB(IvaSaldata) = 0 Then Griglia.Item(8, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.LightGray
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = IVADebito
                    Griglia.Item(7, Griglia.RowCount - 1).Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                    Griglia.Item(7, Griglia.RowCount - 1).Style.ForeColor = System.Drawing.Color.LightGray
                End If
                ' "Vendita" in hidden column 9 is what separates sales rows from purchase rows
                ' added by InserisciAcquisti.
                Griglia.Rows(Griglia.RowCount - 1).Cells(9).Value = "Vendita"
            Loop
        End If
        Finally
        ' The reader is closed even after an error so the shared ConnessioneDB can run the next
        ' command.
        Leggi.Close()
        End Try
    End Sub

    '**********************************************************************************************************************************************
    '**********************************************************************************************************************************************

#End Region

End Class
