' Builds and lays out the Righe grid of document lines, clears a single line, and keeps column
' widths in check. PulisciGrigliaRighe unbinds the grid, drops every column and recreates them in
' index order, filling the unit, VAT and warehouse drop-downs from the VCodiciUM, VCodiciIva and
' VMagazzini arrays, then calls DimensionaGrigliaRighe. DimensionaGrigliaRighe sets widths,
' visibility, read-only flags and colours from the form's check boxes and from saved widths read
' with LeggiVarDouble, so it can be called again whenever those options change. The width-change
' handler and DimensionaGrigliaRighe both call PosizionaComboTipoPrezzi, and the handler caps
' column 0 at 200 pixels except when serials, warehouses or lots are shown. Every method here
' addresses columns by position, so the NumCol constants, the literals 0 to 9 and 16, and the
' insert order must all agree.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed column positions in Righe. The other positions come from the other NumCol constants
    ''' and the literals 0 to 9 and 16, and together they must fill every index from 0 to 29 with no
    ''' gaps, because the grid is built with positional inserts.
    ''' </summary>
    Public Const NumColOrdinaPerCliente As Integer = 17
    Public Const NumColOrdinaAFornitore As Integer = 18
    Public Const NumColEvaso As Integer = 19
    Public Const NumColSeriale As Integer = 20
    Public Const NumColIvato As Integer = 25
    Public Const NumColCodiceMagazzino As Integer = 26
    Public Const NumColScadenzaLotto As Integer = 28
    Public Const NumColAltriDati As Integer = 29

    Public Sub PulisciGrigliaRighe()
        Dim ColonnaAltriDati As DataGridViewButtonColumn
        Dim ColonnaImpegni As DataGridViewCheckBoxColumn
        Dim ColonnaDescescrizione As DataGridViewTextBoxColumn
        Dim ColonnaUnitàMisura As DataGridViewComboBoxColumn
        Dim ColonnaQuantità As DataGridViewTextBoxColumn
        Dim ColonnaCostoManodopera As DataGridViewTextBoxColumn
        Dim ColonnaCostiAccessori As DataGridViewTextBoxColumn
        Dim ColonnaRitenuta As DataGridViewCheckBoxColumn
        Dim ColonnaEnasarco As DataGridViewCheckBoxColumn
        Dim ColonnaSc1 As DataGridViewTextBoxColumn
        Dim ColonnaSc2 As DataGridViewTextBoxColumn
        Dim ColonnaIva As DataGridViewComboBoxColumn
        Dim ColonnaArticolo As DataGridViewTextBoxColumn
        Dim ColonnaScarica As DataGridViewCheckBoxColumn
        Dim ColonnaCarica As DataGridViewCheckBoxColumn
        Dim ColonnaImpegna As DataGridViewCheckBoxColumn
        Dim ColonnaOrdinaPerCliente As DataGridViewCheckBoxColumn
        Dim ColonnaOrdinaAFornitore As DataGridViewCheckBoxColumn
        Dim ColonnaEvaso As DataGridViewTextBoxColumn
        Dim ColonnaSeriale As DataGridViewTextBoxColumn
        Dim ColonnaPulsanteSu As DataGridViewButtonColumn
        Dim ColonnaPulsanteGiu As DataGridViewButtonColumn
        Dim ColonnaImponibile As DataGridViewTextBoxColumn
        Dim ColonnaIvaTotale As DataGridViewTextBoxColumn
        Dim ColonnaIvato As DataGridViewTextBoxColumn
        Dim ColonnaCodiceMagazzino As DataGridViewComboBoxColumn
        Dim ColonnaNumeroLotto As DataGridViewTextBoxColumn
        Dim ColonnaScadenzaLotto As DataGridViewTextBoxColumn
        Dim Ciclo As Integer

        ' The grid stays hidden while its columns are rebuilt, so intermediate layouts are never
        ' painted; it is shown again only after DimensionaGrigliaRighe has run.
        Righe.Visible = False

        ' The data source must be cleared first, because a bound grid throws when RowCount or
        ' ColumnCount is set; ColumnCount = 0 then removes every column, so the inserts below
        ' start from an empty grid.
        Righe.DataSource = Nothing
        Righe.RowCount = 1
        Righe.ColumnCount = 0
        Righe.Refresh()

        'Colonna codice articolo.
        ColonnaArticolo = New DataGridViewTextBoxColumn
        With ColonnaArticolo
            .HeaderText = "Codice"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            .MinimumWidth = 55
        End With

        'Colonna descrizione.
        ColonnaDescescrizione = New DataGridViewTextBoxColumn
        With ColonnaDescescrizione
            .HeaderText = "Descrizione"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With

        'Colonna UnitàMisura.
        ColonnaUnitàMisura = New DataGridViewComboBoxColumn
        With ColonnaUnitàMisura
            .DataPropertyName = "UM"
            .HeaderText = "U.M."
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            ' The leading empty item lets a cell hold "" (the value PulisciRiga writes) without
            ' being rejected as a value missing from the list.
            .Items.Add("")
            ' Unit codes are read from slots 1 to 50 of column 2 and reading stops at the first
            ' empty code, so the array must be filled without gaps from index 1.
            For Ciclo = 1 To 50
                If VCodiciUM(Ciclo, 2) = "" Then Exit For
                .Items.Add(VCodiciUM(Ciclo, 2))
            Next Ciclo
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With

        'Colonna Quantità e coeff. movimentazione 
        ColonnaQuantità = New DataGridViewTextBoxColumn
        ColonnaCostoManodopera = New DataGridViewTextBoxColumn
        ColonnaCostiAccessori = New DataGridViewTextBoxColumn
        With ColonnaQuantità
            .HeaderText = "Q.tà"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With
        With ColonnaCostoManodopera
            .HeaderText = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With
        With ColonnaCostiAccessori
            .HeaderText = "% P."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
            ' Column 5 takes the agent colour here, and DimensionaGrigliaRighe applies the same
            ' colour again when it resets the cell colours.
            .DefaultCellStyle.BackColor = g_ColoreAgente
        End With

        'Colonna Sconti
        Dim ColonnaSconti As DataGridViewTextBoxColumn
        ColonnaSconti = New DataGridViewTextBoxColumn
        With ColonnaSconti
            .HeaderCell.Style.Font = New Font("Arial", 9, FontStyle.Underline)
            .HeaderText = "Sconti"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With

        'Colonna Sconto 1
        ColonnaSc1 = New DataGridViewTextBoxColumn
        With ColonnaSc1
            .HeaderText = "Sc.1"
            .HeaderCell.Style.Font = New Font("Arial", 9, FontStyle.Underline)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'Colonna Sconto 2
        ColonnaSc2 = New DataGridViewTextBoxColumn
        With ColonnaSc2
            .HeaderText = "Sc.2"
            .HeaderCell.Style.Font = New Font("Arial", 9, FontStyle.Underline)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'Colonna Iva.
        ColonnaIva = New DataGridViewComboBoxColumn
        With ColonnaIva
            .DataPropertyName = "CodIva"
            .HeaderText = "Iva"
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .Items.Add("")
            .DefaultCellStyle.BackColor = ColoreIva.BackColor
            ' VAT codes come from column 1 of VCodiciIva, slots 1 to 50, and stop at the first
            ' empty code, like the unit list above.
            For Ciclo = 1 To 50
                If VCodiciIva(Ciclo, 1) = "" Then Exit For
                .Items.Add(VCodiciIva(Ciclo, 1))
            Next Ciclo
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With

        'Colonna prezzo totale.
        ColumnPrezzoTotale.HeaderText = "Totale €"
        ColumnPrezzoTotale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        'Colonna Ritenuta.
        ColonnaRitenuta = New DataGridViewCheckBoxColumn
        With ColonnaRitenuta
            .HeaderText = "Rit."
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        'Colonna Enasarco.
        ColonnaEnasarco = New DataGridViewCheckBoxColumn
        With ColonnaEnasarco
            .HeaderText = "Ens."
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        'Colonna Articolo
        ColonnaImpegni = New DataGridViewCheckBoxColumn
        With ColonnaImpegni
            .HeaderText = "Articolo"
        End With

        'Colonna Scarica
        ColonnaScarica = New DataGridViewCheckBoxColumn
        With ColonnaScarica
            .HeaderText = "Scarica"
        End With

        'Colonna Carica
        ColonnaCarica = New DataGridViewCheckBoxColumn
        With ColonnaCarica
            .HeaderText = "Carica"
        End With

        'Colonna Impegna
        ColonnaImpegna = New DataGridViewCheckBoxColumn
        With ColonnaImpegna
            .HeaderText = "Impegna"
        End With
        'Colonna Ordina per Cliente
        ColonnaOrdinaPerCliente = New DataGridViewCheckBoxColumn
        With ColonnaOrdinaPerCliente
            .HeaderText = "OrdinaPerCliente"
        End With

        'Colonna Ordina a Fornitore
        ColonnaOrdinaAFornitore = New DataGridViewCheckBoxColumn
        With ColonnaOrdinaAFornitore
            .HeaderText = "OrdinaAFornitore"
        End With

        'Colonna qtà evasa.
        ColonnaEvaso = New DataGridViewTextBoxColumn
        With ColonnaEvaso
            .HeaderText = "Evasi"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
            .DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            .DefaultCellStyle.BackColor = Color.White
        End With

        'Colonna Seriale.
        ColonnaSeriale = New DataGridViewTextBoxColumn
        With ColonnaSeriale
            ' The serial column header is the global item-identifier name rather than a fixed
            ' label.
            .HeaderText = g_NomeCodiceIdentificativoArticolo
            .DefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        End With

        ' With UseColumnTextForButtonValue every cell of the button column shows the arrow text,
        ' so rows need no value of their own for it.
        ColonnaPulsanteSu = New DataGridViewButtonColumn
        With ColonnaPulsanteSu
            .Text = "↑"
            .DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
            .DefaultCellStyle.ForeColor = Color.FromArgb(64, 64, 64)
            .DataPropertyName = ""
            .UseColumnTextForButtonValue = True
            .HeaderText = ""
            .Name = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 20
        End With

        ColonnaPulsanteGiu = New DataGridViewButtonColumn
        With ColonnaPulsanteGiu
            .Text = "↓"
            .DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
            .DefaultCellStyle.ForeColor = Color.FromArgb(64, 64, 64)
            .DataPropertyName = ""
            .UseColumnTextForButtonValue = True
            .HeaderText = ""
            .Name = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 20
        End With

        'Colonne imponbile,iva e totale.
        ColonnaImponibile = New DataGridViewTextBoxColumn
        With ColonnaImponibile
            .HeaderText = "Imponibile"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With
        ColonnaIvaTotale = New DataGridViewTextBoxColumn
        With ColonnaIvaTotale
            .HeaderText = "Iva"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With
        ColonnaIvato = New DataGridViewTextBoxColumn
        With ColonnaIvato
            .HeaderText = "Ivato"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With

        'Colonna Codice magazzino.
        ColonnaCodiceMagazzino = New DataGridViewComboBoxColumn
        With ColonnaCodiceMagazzino
            .DataPropertyName = "CodiceMagazzino"
            .HeaderText = "Cod. Mag."
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .Items.Add("")
            ' Warehouses are read from slots 1 to 99; unlike the unit and VAT lists, empty slots
            ' are skipped rather than ending the loop, so gaps are allowed, and each item reads as
            ' code, " - ", description.
            For Ciclo = 1 To 99
                If VMagazzini(Ciclo, 1) <> "" Then .Items.Add(VMagazzini(Ciclo, 1) & " - " & VMagazzini(Ciclo, 2))
            Next Ciclo
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With

        'Colonna numero lotto.
        ColonnaNumeroLotto = New DataGridViewTextBoxColumn
        With ColonnaNumeroLotto
            .HeaderText = "N° Lotto"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With

        'Colonna Scadenza lotto.
        ColonnaScadenzaLotto = New DataGridViewTextBoxColumn
        With ColonnaScadenzaLotto
            .HeaderText = "Scadenza"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With


        'Colonna AltriDati.
        ColonnaAltriDati = New DataGridViewButtonColumn
        ' The width of 50 set here is replaced by 70 in DimensionaGrigliaRighe.
        With ColonnaAltriDati
            .Text = "Altri Dati"
            .DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            .DefaultCellStyle.ForeColor = Color.FromArgb(64, 64, 64)
            .DataPropertyName = ""
            .UseColumnTextForButtonValue = True
            .HeaderText = ""
            .Name = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 50

        End With

        ' Columns.Insert accepts a position no larger than the current column count, so these
        ' inserts must run in ascending index order; each column then lands exactly at the index
        ' its constant or literal names.
        Righe.Columns.Insert(0, ColonnaArticolo)
        Righe.Columns.Insert(1, ColonnaDescescrizione)
        Righe.Columns.Insert(2, ColonnaUnitàMisura)
        Righe.Columns.Insert(3, ColonnaQuantità)
        Righe.Columns.Insert(4, ColonnaCostoManodopera)
        Righe.Columns.Insert(5, ColonnaCostiAccessori)
        Righe.Columns.Insert(6, ColonnaSconti)
        Righe.Columns.Insert(7, ColonnaSc1)
        Righe.Columns.Insert(8, ColonnaSc2)
        Righe.Columns.Insert(9, ColonnaIva)
        Righe.Columns.Insert(NumColPrezzoTotale, ColumnPrezzoTotale)
        Righe.Columns.Insert(NumColRitenuta, ColonnaRitenuta)
        Righe.Columns.Insert(NumColEnasarco, ColonnaEnasarco)
        Righe.Columns.Insert(NumColArticolo, ColonnaImpegni)
        Righe.Columns.Insert(NumColScarica, ColonnaScarica)
        Righe.Columns.Insert(NumColCarica, ColonnaCarica)
        Righe.Columns.Insert(16, ColonnaImpegna)
        Righe.Columns.Insert(NumColOrdinaPerCliente, ColonnaOrdinaPerCliente)
        Righe.Columns.Insert(NumColOrdinaAFornitore, ColonnaOrdinaAFornitore)
        Righe.Columns.Insert(NumColEvaso, ColonnaEvaso)
        Righe.Columns.Insert(NumColSeriale, ColonnaSeriale)
        Righe.Columns.Insert(NumColPulsanteSu, ColonnaPulsanteSu)
        Righe.Columns.Insert(NumColPulsanteGiu, ColonnaPulsanteGiu)
        Righe.Columns.Insert(NumColImponibile, ColonnaImponibile)
        Righe.Columns.Insert(NumColIva, ColonnaIvaTotale)
        Righe.Columns.Insert(NumColIvato, ColonnaIvato)
        Righe.Columns.Insert(NumColCodiceMagazzino, ColonnaCodiceMagazzino)
        Righe.Columns.Insert(NumColNumeroLotto, ColonnaNumeroLotto)
        Righe.Columns.Insert(NumColScadenzaLotto, ColonnaScadenzaLotto)
        Righe.Columns.Insert(NumColAltriDati, ColonnaAltriDati)


        ' Sorting is switched off and widths are fixed for columns 0 to NumColScadenzaLotto, with
        ' column 0 left resizable. The Altri Dati column at NumColAltriDati lies past the loop's
        ' end, so it keeps the grid's defaults.
        For CicloColonne As Integer = 0 To NumColScadenzaLotto
            Righe.Columns(CicloColonne).SortMode = DataGridViewColumnSortMode.NotSortable
            If CicloColonne <> 0 Then Righe.Columns(CicloColonne).Resizable = DataGridViewTriState.False
        Next

        ' This must follow the inserts, because DimensionaGrigliaRighe addresses columns by index;
        ' it returns at once when the grid has one column or none.
        DimensionaGrigliaRighe()

        Righe.Visible = True
        InfoRighe.Text = ""

        ' After the rebuild no cell is left looking selected.
        Righe.ClearSelection()


    End Sub

    ''' <summary>
    ''' Resets every cell of row NumeroRiga, which must be an existing row index. Check-box columns
    ''' (Enasarco, Ritenuta, Articolo, Scarica, Carica, the Impegna column at 16, and the two order
    ''' columns) get False and every other column gets "", so combo cells receive the empty item
    ''' added when the grid was built.
    ''' </summary>
    Public Sub PulisciRiga(ByVal NumeroRiga As Integer)


        For Ciclo As Integer = 0 To Righe.ColumnCount - 1

            ' The listed indices are exactly the check-box columns created in PulisciGrigliaRighe;
            ' a new check-box column has to be added to this condition, or it would be given ""
            ' instead of False.
            If Ciclo <> NumColEnasarco And Ciclo <> NumColRitenuta And Ciclo <> NumColArticolo And Ciclo <> NumColScarica And Ciclo <> NumColCarica And Ciclo <> 16 And Ciclo <> NumColOrdinaPerCliente And Ciclo <> NumColOrdinaAFornitore Then
                Righe.Rows(NumeroRiga).Cells(Ciclo).Value = ""
            Else
                Righe.Rows(NumeroRiga).Cells(Ciclo).Value = False
            End If

        Next Ciclo


    End Sub

    ''' <summary>
    ''' Runs on every column width change, including those made by DimensionaGrigliaRighe, so the
    ''' price-type combo is repositioned each time before any early exit.
    ''' </summary>
    Private Sub Righe_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles Righe.ColumnWidthChanged

        PosizionaComboTipoPrezzi()

        ' With serials, warehouses or lots shown, column 0 is not resizable and its width is not
        ' capped here.
        If VisualizzaSeriali.Checked Or VisualizzaMagazziniInRighe.Checked Or VisualizzaLotti.Checked Then
            Exit Sub
        End If

        ' Errors are ignored so that a width change raised while column 0 does not exist leaves
        ' the handler quietly. Setting the width to 200 raises this event again, but on that pass
        ' the width is no longer above 200, so it does not recurse.
        On Error Resume Next
        If Righe.Columns(0).Width > 200 Then Righe.Columns(0).Width = 200
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Applies widths, visibility, editability and colours to an already built grid from the
    ''' current option check boxes and saved widths, and can be called again whenever an option
    ''' changes. It ends by repositioning the price-type combo.
    ''' </summary>
    Public Sub DimensionaGrigliaRighe()

        Dim CicloColonne As Integer

        ' A grid that has not been built yet has at most one column, and the fixed indices below
        ' would fail on it.
        If Righe.ColumnCount <= 1 Then Exit Sub

        Righe.Columns(0).Width = 105 'Codice articolo.
        Righe.Columns(1).Width = 340 '(Descrizione).
        Righe.Columns(2).Width = 52 '(UnitàMisura).
        Righe.Columns(3).Width = 70 '(Quantità).
        Righe.Columns(4).Width = 90 '(Costo manodopera) cambiare nome.
        Righe.Columns(5).Width = 40
        ' The percentage column 5 appears only when agents exist, the Agenti box is ticked and an
        ' agent is entered; if any of the three is missing, it is hidden.
        If g_EsistenzaAgenti And Agenti.Checked And Agente.Text <> "" Then
            Righe.Columns(5).Visible = True
        Else
            Righe.Columns(5).Visible = False
        End If
        Righe.Columns(5).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Righe.Columns(6).Width = 80 '(Sconti)
        Righe.Columns(7).Width = 40 '(Sconto 1)
        Righe.Columns(8).Width = 40 '(Sconto 2)
        ' The two single-discount columns are always hidden here; only the combined Sconti column
        ' 6 is visible.
        Righe.Columns(7).Visible = False
        Righe.Columns(8).Visible = False
        Righe.Columns(9).Width = 70 '(Iva).
        Righe.Columns(NumColPrezzoTotale).Width = 100 '(PrezzoTotale).
        Righe.Columns(NumColPrezzoTotale).ReadOnly = True
        Righe.Columns(NumColPrezzoTotale).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Righe.Columns(NumColPrezzoTotale).DefaultCellStyle.ForeColor = Color.DimGray
        Righe.Columns(NumColPulsanteGiu).Width = 20
        Righe.Columns(NumColPulsanteSu).Width = 20

        ' The width of the withholding column and the Enasarco column is set only when they are
        ' shown; while hidden, they keep their previous width.
        If AbilitaRitenuta.Checked Then
            Righe.Columns(NumColRitenuta).Width = 40 '(ritenuta).
            Righe.Columns(NumColRitenuta).Visible = True
        Else
            Righe.Columns(NumColRitenuta).Visible = False
        End If

        If AbilitaEnasarco.Checked Then
            Righe.Columns(NumColEnasarco).Width = 40 '(Enasarco).
            Righe.Columns(NumColEnasarco).Visible = True
        Else
            Righe.Columns(NumColEnasarco).Visible = False
        End If

        If VisualizzaColonneMovimentazioneArticoli Then
            Righe.Columns(NumColArticolo).Visible = True '(Articolo commerciale).
            Righe.Columns(NumColScarica).Visible = True '(Chiudi carrello / Scarica magazzino).
            Righe.Columns(NumColCarica).Visible = True '(Carica magazzino).
            Righe.Columns(16).Visible = True '(Impegna magazzino).
            Righe.Columns(NumColOrdinaPerCliente).Visible = True '(Ordina per cliente).
            Righe.Columns(NumColOrdinaAFornitore).Visible = True '(Ordina a fornitore).
        Else
            Righe.Columns(NumColArticolo).Visible = False '(Articolo commerciale).
            Righe.Columns(NumColScarica).Visible = False '(Chiudi carrello / Scarica magazzino).
            Righe.Columns(NumColCarica).Visible = False '(Carica magazzino).
            Righe.Columns(16).Visible = False '(Impegna magazzino).
            Righe.Columns(NumColOrdinaPerCliente).Visible = False '(Ordina per cliente).
            Righe.Columns(NumColOrdinaAFornitore).Visible = False '(Ordina a fornitore).
        End If

        ' The delivered-quantity column and the select and deselect buttons go on or off together,
        ' so those buttons are usable only while the column they act on is visible.
        If Evaso.Checked Then
            Righe.Columns(NumColEvaso).Width = 60 '(Quantità evasa).
            Righe.Columns(NumColEvaso).Visible = True '(Quantità evasa).
            SelezionaEvaso.Enabled = True
            DeselezionaEvaso.Enabled = True
        Else
            Righe.Columns(NumColEvaso).Visible = False '(Quantità evasa).
            SelezionaEvaso.Enabled = False
            DeselezionaEvaso.Enabled = False
        End If

        ' All three optional columns are hidden first and then at most one is shown, in priority
        ' order serials, warehouse, lots; for example, with Seriali and Lotti both ticked, only
        ' the serial column appears.
        Righe.Columns(NumColSeriale).Visible = False
        Righe.Columns(NumColCodiceMagazzino).Visible = False
        Righe.Columns(NumColNumeroLotto).Visible = False
        If VisualizzaSeriali.Checked Or VisualizzaMagazziniInRighe.Checked Or VisualizzaLotti.Checked Then
            If VisualizzaSeriali.Checked Then
                Righe.Columns(NumColSeriale).Visible = True
                Righe.Columns(NumColSeriale).Width = 110
            Else
                If VisualizzaMagazziniInRighe.Checked Then
                    Righe.Columns(NumColCodiceMagazzino).Visible = True
                    Righe.Columns(NumColCodiceMagazzino).Width = 110
                Else
                    Righe.Columns(NumColNumeroLotto).Visible = True
                    Righe.Columns(NumColNumeroLotto).Width = 110
                End If
            End If
            ' In this mode, the saved description width loses the 110 pixels given to the extra
            ' column, so a saved 340 gives 230, which is also the default used when nothing is
            ' saved (the stored value is 0).
            If LeggiVarDouble("F_Documenti_DimColonna1") <> 0 Then
                Righe.Columns(1).Width = CInt(LeggiVarDouble("F_Documenti_DimColonna1") - 110)
            Else
                Righe.Columns(1).Width = 230 'Seriali.
            End If
            ' Rows stop wrapping text, column 0 is locked, and the VAT-inclusive price combo is
            ' disabled while an extra column is shown; the branch below restores all three.
            Righe.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.False
            Righe.Columns(0).Resizable = DataGridViewTriState.False
            ComboPrezziIvaInclusa.Enabled = False
        Else
            If LeggiVarDouble("F_Documenti_DimColonna1") <> 0 Then
                Righe.Columns(1).Width = CInt(LeggiVarDouble("F_Documenti_DimColonna1"))
            Else
                Righe.Columns(1).Width = 340 '(Descrizione).
            End If
            Righe.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
            Righe.Columns(0).Resizable = DataGridViewTriState.True
            ComboPrezziIvaInclusa.Enabled = True
        End If
        ' A saved width for column 0 overrides the 105 set above in both modes. Outside the
        ' extra-column modes, a saved value above 200 raises the width-change handler, which cuts
        ' it back to 200.
        If LeggiVarDouble("F_Documenti_DimColonna0") <> 0 Then
            Righe.Columns(0).Width = CInt(LeggiVarDouble("F_Documenti_DimColonna0"))
        End If

        If VisualizzaSeriali.Checked Or VisualizzaMagazziniInRighe.Checked Or VisualizzaLotti.Checked Then
            ' With an extra column shown, columns 0 to 9 become read-only and grey, so only the
            ' serial, warehouse or lot column remains editable.
            For CicloColonne = 0 To 9
                Righe.Columns(CicloColonne).ReadOnly = True
                Righe.Columns(CicloColonne).DefaultCellStyle.BackColor = Color.LightGray
            Next
        Else
            For CicloColonne = 0 To 9
                ' Columns 0 to 9 become editable again, except the one at NumColPrezzoTotale,
                ' whose read-only setting is left as it is.
                If CicloColonne <> NumColPrezzoTotale Then Righe.Columns(CicloColonne).ReadOnly = False
                ' The Select restores the colours given at construction: the VAT colour for column
                ' 9, the agent colour for column 5, and white for the rest.
                Select Case CicloColonne
                    Case 9
                        Righe.Columns(CicloColonne).DefaultCellStyle.BackColor = ColoreIva.BackColor
                    Case 19
                        Righe.Columns(CicloColonne).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    Case 5
                        Righe.Columns(CicloColonne).DefaultCellStyle.BackColor = g_ColoreAgente
                    Case Else
                        Righe.Columns(CicloColonne).DefaultCellStyle.BackColor = Color.White
                End Select
            Next
        End If

        ' The taxable, VAT, VAT-inclusive and lot-expiry columns are always hidden here, so their
        ' width of 80 matters only if other code makes them visible.
        Righe.Columns(NumColImponibile).Visible = False
        Righe.Columns(NumColImponibile).Width = 80
        Righe.Columns(NumColIva).Visible = False
        Righe.Columns(NumColIva).Width = 80
        Righe.Columns(NumColIvato).Visible = False
        Righe.Columns(NumColIvato).Width = 80
        Righe.Columns(NumColScadenzaLotto).Visible = False
        Righe.Columns(NumColScadenzaLotto).Width = 80
        ' The Altri Dati button column appears only when the e-invoice menu item is set visible
        ' (Available: Visible is False while its drop-down is closed).
        Righe.Columns(NumColAltriDati).Visible = InviaFatturaElettronica.Available
        Righe.Columns(NumColAltriDati).Width = 70

        ' Showing or hiding columns is not a width change, so the handler's call does not cover
        ' those changes; this final call puts the price-type combo in its place for the finished
        ' layout.
        PosizionaComboTipoPrezzi()

    End Sub

End Class
