' Builds and drives the service sheet's line grid, RigheAssistenza, together with the two
' warehouse combo boxes on the form. PulisciGrigliaRighe drops every column and recreates them,
' positioning the later ones by the NumCol* index fields, then calls DimensionaGrigliaRighe to set
' widths and visibility and to restore column widths stored through LeggiVarDouble. The MouseUp
' handler saves the first column's width with ScriviVarDouble, and it moves rows up or down when
' an arrow button cell is clicked. CaricaMagazzini fills the code and description combos as
' parallel lists, and their SelectedIndexChanged handlers keep them in step and can push the
' chosen warehouse into the grid rows. Edits, moves and warehouse changes all set the shared
' Modificato flag.
Imports System.Data.OleDb
Imports Sollerix.FpeLIb
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports DotNetBarcode

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    Public Sub PulisciGrigliaRighe()
        ' The grid stays hidden while it is rebuilt and is shown again only after sizing at the
        ' end of this method.
        RigheAssistenza.Visible = False
        RigheAssistenza.DataSource = Nothing
        ' Unbinding first lets RowCount be set directly, leaving the grid with a single row.
        RigheAssistenza.RowCount = 1
        ' No current cell while the columns go (Mono reads the removed cell otherwise).
        RigheAssistenza.CurrentCell = Nothing
        ' With every column removed, the rebuild starts from an empty grid, so column positions
        ' depend only on the inserts below.
        RigheAssistenza.ColumnCount = 0
        RigheAssistenza.Refresh()
        Dim A1 As New DataGridViewTextBoxColumn
        With A1
            .HeaderText = "Codice"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            .MinimumWidth = 55
        End With
        Dim A2 As New DataGridViewTextBoxColumn
        With A2
            .HeaderText = "Descrizione"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        Dim A3 As New DataGridViewComboBoxColumn
        With A3
            .DataPropertyName = "UM"
            .HeaderText = "U.M."
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .Items.Add("")
            ' Takes column 2 of VCodiciUM for rows 1 to 50 and stops at the first empty entry, so
            ' a gap ends the list. The leading "" item lets a cell that PulisciRiga has blanked
            ' still match an item.
            For E1 = 1 To 50
                If VCodiciUM(E1, 2) <> "" Then
                    .Items.Add(VCodiciUM(E1, 2))
                Else
                    Exit For
                End If
            Next
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With
        Dim A4 As New DataGridViewTextBoxColumn
        With A4
            .HeaderText = "Q.tà"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With
        Dim A5 As New DataGridViewTextBoxColumn
        With A5
            .HeaderText = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With
        Dim A6 As New DataGridViewTextBoxColumn
        With A6
            ' The underlined headers of Sconti, Sc.1 and Sc.2 match the header cells that
            ' CellMouseMove gives a hand cursor.
            .HeaderCell.Style.Font = New Font("Arial", 9, FontStyle.Underline)
            .HeaderText = "Sconti"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With
        Dim A7 As New DataGridViewTextBoxColumn
        With A7
            .HeaderText = "Sc.1"
            .HeaderCell.Style.Font = New Font("Arial", 9, FontStyle.Underline)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
        End With
        Dim A8 As New DataGridViewTextBoxColumn
        With A8
            .HeaderText = "Sc.2"
            .HeaderCell.Style.Font = New Font("Arial", 9, FontStyle.Underline)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
        End With
        Dim A9 As New DataGridViewComboBoxColumn
        With A9
            .DataPropertyName = "CodIva"
            .HeaderText = "Iva"
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .Items.Add("")
            ' The Iva column takes its background from the ColoreIva control on F_Documenti, so
            ' both forms show the same colour.
            .DefaultCellStyle.BackColor = F_Documenti.ColoreIva.BackColor
            ' Same scan as the U.M. list but on column 1 of VCodiciIva, also stopping at the first
            ' empty code.
            For E1 = 1 To 50
                If VCodiciIva(E1, 1) <> "" Then
                    .Items.Add(VCodiciIva(E1, 1))
                Else
                    Exit For
                End If
            Next
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With
        Dim A10 As New DataGridViewTextBoxColumn
        With A10
            .HeaderText = "Totale €"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With
        Dim A11 As New DataGridViewButtonColumn
        With A11
            ' The two button columns show fixed arrows through UseColumnTextForButtonValue. Their
            ' clicks are not handled through a button event; RigheAssistenza_MouseUp checks
            ' whether the current cell lies in NumColSu or NumColGiu.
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
        Dim A12 As New DataGridViewButtonColumn
        With A12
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

        ' Articolo and Scarica are checkbox columns that DimensionaGrigliaRighe hides; PulisciRiga
        ' resets them to False rather than "".
        Dim A13 As New DataGridViewCheckBoxColumn
        With A13
            .HeaderText = "Articolo"
        End With

        Dim A14 As New DataGridViewCheckBoxColumn
        With A14
            .HeaderText = "Scarica"
        End With

        Dim A15 As New DataGridViewTextBoxColumn
        With A15
            ' The header text comes from the global g_NomeCodiceIdentificativoArticolo rather than
            ' a fixed caption.
            .HeaderText = g_NomeCodiceIdentificativoArticolo 'Seriale
            .DefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        End With

        Dim A16 As New DataGridViewTextBoxColumn
        With A16
            .HeaderText = "Imponibile"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With

        Dim A17 As New DataGridViewTextBoxColumn
        With A17
            .HeaderText = "Iva"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With

        Dim A18 As New DataGridViewTextBoxColumn
        With A18
            .HeaderText = "Ivato"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        End With

        Dim A19 As New DataGridViewComboBoxColumn
        With A19
            .DataPropertyName = "CodiceMagazzino"
            .HeaderText = "Cod. Mag."
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .Items.Add("")
            ' Unlike CaricaMagazzini, this loop skips empty entries and keeps scanning to 99.
            ' Items read "code - description", the same format CambiaMagazziniInRighe writes into
            ' the cells.
            For E1 = 1 To 99
                If VMagazzini(E1, 1) <> "" Then
                    .Items.Add(VMagazzini(E1, 1) & " - " & VMagazzini(E1, 2))
                End If
            Next
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With

        Dim J As Integer

        ' Columns.Insert shifts every later column to the right and accepts an index no greater
        ' than the current count, so each NumCol* field must equal the position reached in this
        ' exact insertion order. Inserting A15 at NumColSeriale, for example, must land it right
        ' after the total column at 9.
        RigheAssistenza.Columns.Insert(0, A1)
        RigheAssistenza.Columns.Insert(1, A2)
        RigheAssistenza.Columns.Insert(2, A3)
        RigheAssistenza.Columns.Insert(3, A4)
        RigheAssistenza.Columns.Insert(4, A5)
        RigheAssistenza.Columns.Insert(5, A6)
        RigheAssistenza.Columns.Insert(6, A7)
        RigheAssistenza.Columns.Insert(7, A8)
        RigheAssistenza.Columns.Insert(8, A9)
        RigheAssistenza.Columns.Insert(9, A10)
        RigheAssistenza.Columns.Insert(NumColSeriale, A15)
        RigheAssistenza.Columns.Insert(NumColSu, A11)
        RigheAssistenza.Columns.Insert(NumColGiu, A12)
        RigheAssistenza.Columns.Insert(NumColArticolo, A13)
        RigheAssistenza.Columns.Insert(NumColScarica, A14)
        RigheAssistenza.Columns.Insert(NumColImponibile, A16)
        ' The Iva amount column is addressed by the literal 16 throughout this file (sizing and
        ' both row moves), so it must stay between NumColImponibile and NumColIvato.
        RigheAssistenza.Columns.Insert(16, A17)
        RigheAssistenza.Columns.Insert(NumColIvato, A18)
        RigheAssistenza.Columns.Insert(NumColCodiceMagazzino, A19)

        ' The loop assumes NumColCodiceMagazzino is the last column index. Columns are made
        ' non-sortable so that row order is changed only by the arrow buttons.
        For J = 0 To NumColCodiceMagazzino
            RigheAssistenza.Columns(J).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Only column 0 stays resizable; it is the one whose width MouseUp saves.
            If J <> 0 Then RigheAssistenza.Columns(J).Resizable = DataGridViewTriState.False
        Next
        DimensionaGrigliaRighe()
        RigheAssistenza.Visible = True
        RigheAssistenza.ClearSelection()
    End Sub
    Public Sub DimensionaGrigliaRighe()

        ' With zero or one column, for example straight after ColumnCount = 0, the Columns.Item
        ' calls below would go out of range, so sizing is skipped.
        If RigheAssistenza.ColumnCount <= 1 Then
            Exit Sub
        End If

        RigheAssistenza.Columns.Item(0).Width = 105 'Codice Articolo
        RigheAssistenza.Columns.Item(1).Width = 340 'Descrizione

        RigheAssistenza.Columns.Item(2).Width = 52 'U.M.
        RigheAssistenza.Columns.Item(3).Width = 70 'Quantità

        RigheAssistenza.Columns.Item(4).Width = 90
        RigheAssistenza.Columns.Item(5).Width = 80 'sconti

        RigheAssistenza.Columns.Item(6).Width = 40 'sc1
        RigheAssistenza.Columns.Item(7).Width = 40 'sc2
        ' Sc.1 and Sc.2 are hidden but still hold values, and the row moves copy them like any
        ' other cell.
        RigheAssistenza.Columns.Item(6).Visible = False
        RigheAssistenza.Columns.Item(7).Visible = False

        RigheAssistenza.Columns.Item(8).Width = 70 'Iva
        RigheAssistenza.Columns.Item(9).Width = 100 'imponibili e totali righe
        ' The total column is read-only and drawn bold grey, so it is filled by code rather than
        ' typed into.
        RigheAssistenza.Columns.Item(9).ReadOnly = True
        RigheAssistenza.Columns.Item(9).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        RigheAssistenza.Columns.Item(9).DefaultCellStyle.ForeColor = Color.DimGray

        RigheAssistenza.Columns.Item(NumColSu).Width = 20 'Sposta su
        RigheAssistenza.Columns.Item(NumColGiu).Width = 20 'Sposta giù

        ' These hidden columns carry per-row data (flags, taxable amount, VAT and gross amounts)
        ' that travels with the row when it is moved.
        RigheAssistenza.Columns.Item(NumColArticolo).Visible = False
        RigheAssistenza.Columns.Item(NumColScarica).Visible = False

        RigheAssistenza.Columns.Item(NumColImponibile).Visible = False
        RigheAssistenza.Columns.Item(NumColImponibile).Width = 80
        RigheAssistenza.Columns.Item(16).Visible = False
        RigheAssistenza.Columns.Item(16).Width = 80
        RigheAssistenza.Columns.Item(NumColIvato).Visible = False
        RigheAssistenza.Columns.Item(NumColIvato).Width = 80

        'Colonna codice magazzino
        If VisualizzaMagazziniInRighe.Checked Then
            ' The warehouse column follows the VisualizzaMagazziniInRighe checkbox each time this
            ' method runs, so calling it again applies a change to that box.
            RigheAssistenza.Columns.Item(NumColCodiceMagazzino).Visible = True
            RigheAssistenza.Columns.Item(NumColCodiceMagazzino).Width = 130 'magazzino
        Else
            RigheAssistenza.Columns.Item(NumColCodiceMagazzino).Visible = False
        End If
        'Ridimensiono la seconda colonna in base all'espansione che ha fatto l'utente
        If LeggiVarDouble("F_SchedaAssistenza_DimColonna1") <> 0 Then
            ' A stored value of 0 is treated as "nothing saved": with 0 the description column
            ' falls back to 340, and with 400 it is set to 400.
            RigheAssistenza.Columns.Item(1).Width = LeggiVarDouble("F_SchedaAssistenza_DimColonna1")
        Else
            RigheAssistenza.Columns.Item(1).Width = 340
        End If
        'Righe su due linee
        RigheAssistenza.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
        'Ridimensiono anche la prima
        RigheAssistenza.Columns.Item(0).Resizable = DataGridViewTriState.True
        'Ridimensiono la prima colonna delle righe
        If LeggiVarDouble("F_SchedaAssistenza_DimColonna0") <> 0 Then
            ' This restores the width that RigheAssistenza_MouseUp stores under
            ' "F_SchedaAssistenza_DimColonna0"; with 0 stored, the 105 set above stays.
            RigheAssistenza.Columns.Item(0).Width = LeggiVarDouble("F_SchedaAssistenza_DimColonna0")
        End If
    End Sub
    Public Sub CaricaMagazzini()
        ' Any statement that fails up to On Error GoTo 0 is skipped, and the method carries on
        ' with the next one.
        On Error Resume Next

        CodiceMagazzino.Text = ""
        CodiceMagazzino.Items.Clear()
        Magazzino.Text = ""
        Magazzino.Items.Clear()

        If g_EsistenzaPiuMagazzini = True Then
            ' Both combos get their items in the same order and stop together at the first empty
            ' code, so index i in one always names the same warehouse as index i in the other. The
            ' two SelectedIndexChanged handlers rely on this.
            For E1 = 1 To 99
                If VMagazzini(E1, 1) <> "" Then
                    CodiceMagazzino.Items.Add(VMagazzini(E1, 1))
                    Magazzino.Items.Add(VMagazzini(E1, 2))
                Else
                    Exit For
                End If
            Next

            ' Preselects the globally current warehouse in both boxes.
            CodiceMagazzino.Text = g_CodiceMagazzino
            Magazzino.Text = g_DescrizioneMagazzino
        Else
            ' With a single warehouse, each combo holds just the global code and description.
            CodiceMagazzino.Items.Add(g_CodiceMagazzino)
            Magazzino.Items.Add(g_DescrizioneMagazzino)

            CodiceMagazzino.Text = g_CodiceMagazzino
            Magazzino.Text = g_DescrizioneMagazzino
        End If

        On Error GoTo 0
    End Sub
    Private Sub Magazzino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Magazzino.SelectedIndexChanged
        ' Copies the code at the same index as the chosen description, which relies on the
        ' parallel lists built by CaricaMagazzini.
        CodiceMagazzino.Text = CodiceMagazzino.Items.Item(Magazzino.SelectedIndex)

        'Modifico il magazzino della griglia articoli
        If GroupBoxArticoli.Visible = True Then
            ' When the article group box is visible, its grid is refreshed for the new warehouse
            ' and the rows are left alone.
            AggiornaGrigliaArticoli()
        ElseIf NonChiedereDiModificareIMgazziniDiOgniArticolo = False Then
            ' Otherwise the user is asked whether to move the rows to the new warehouse, unless
            ' NonChiedereDiModificareIMgazziniDiOgniArticolo is True.
            CambiaMagazziniInRighe()
        End If

        Modificato = True
    End Sub
    Private Sub CodiceMagazzino_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceMagazzino.SelectedIndexChanged
        ' Reverse of the description handler: it picks the description at the code's index.
        Magazzino.Text = Magazzino.Items.Item(CodiceMagazzino.SelectedIndex)
    End Sub
    Public Sub CambiaMagazziniInRighe()
        Dim RispostaMsgBox As MsgBoxResult
        Dim Riga As Integer
        ' A grid with only one row has nothing to update, so the method returns without asking;
        ' answering No also leaves every row unchanged.
        If RigheAssistenza.RowCount > 1 Then
            RispostaMsgBox = MsgBox("Modificare i codici dei magazzini degli articoli inseriti nella scheda in base al magazzino selezionato?", vbQuestion + vbYesNo)
            If RispostaMsgBox = vbNo Then Exit Sub
        Else
            Exit Sub
        End If
        ' Stops at RowCount - 2, so the last row of the grid is never touched.
        For Riga = 0 To RigheAssistenza.RowCount - 2
            ' Only rows that have a code and whose Articolo cell holds 1 get the new warehouse.
            If RigheAssistenza.Rows(Riga).Cells(0).FormattedValue <> "" And RigheAssistenza.Rows(Riga).Cells(NumColArticolo).Value = 1 Then
                ' The value is built as "code - description" so it matches an item of the combo
                ' column built in PulisciGrigliaRighe.
                RigheAssistenza.Rows(Riga).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & FunzioniGenerali.TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text)
            End If
        Next
    End Sub
    Private Sub RigheAssistenza_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RigheAssistenza.CellValueChanged
        ' Fires for programmatic writes too, so row moves and PulisciRiga also mark the sheet as
        ' changed.
        Modificato = True
    End Sub

    Private Sub RigheAssistenza_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RigheAssistenza.MouseUp
        ' The loop covers column 0 only and stores its width on every mouse-up over the grid,
        ' whether or not a column was resized.
        For E1 = 0 To 0
            ScriviVarDouble("F_SchedaAssistenza_DimColonna" & E1, RigheAssistenza.Columns.Item(E1).Width)
        Next
        'Premendo i pulsanti per alzare o abbassare le righe
        'deseleziono le righe selezionate
        'Per eviatare errori in fase di chiusura, salvataggio, ecc
        'in casi particolari quando il puntatore colonna è piazzato in posizioni strane
        On Error Resume Next
        ' Nothing is moved when the current row is the last row or the grid has only that row. If
        ' CurrentRow is Nothing the error is skipped, CurrentCellAddress.X is then -1, and neither
        ' branch below runs.
        If RigheAssistenza.RowCount - 1 = RigheAssistenza.CurrentRow.Index Or RigheAssistenza.RowCount = 1 Then Exit Sub
        On Error GoTo 0
        With RigheAssistenza
            ' Moving up means: insert a blank row above the neighbour, copy the clicked row into
            ' it, and delete the original.
            If .CurrentCellAddress.X = NumColSu Then
                Dim indice As Integer = .CurrentRow.Index 'ottengo l'indice di riga
                Dim Codice As String
                Dim Descrizione As String
                Dim UM As String
                Dim Qta As String
                Dim Prezzo As String
                Dim STotale As String
                Dim Sc1 As String
                Dim Sc2 As String
                Dim CodIva As String
                Dim Totale As String
                Dim Seriale As String
                ' This value is read from the NumColGiu cell through Val and written back to the
                ' same column of the new row.
                Dim Giacenza As Integer
                Dim Articolo As Integer
                Dim Scarica As String
                Dim Imponibile As String
                ' Inside this block, CodiceMagazzino names this local string and hides the form's
                ' combo box of the same name.
                Dim CodiceMagazzino As String
                Dim ImportoIva As String, Ivato As String
                ' The top row (indice 0) is not moved.
                If indice > 0 Then
                    ' Rows A, B, C with C clicked (indice 2): inserting at 1 gives A, blank, B, C,
                    ' so C is now at indice + 1 = 3, which is where the reads below look.
                    .Rows.Insert(indice - 1, 1)
                    Codice = RigheAssistenza.Rows(indice + 1).Cells(0).FormattedValue
                    Descrizione = RigheAssistenza.Rows(indice + 1).Cells(1).FormattedValue
                    UM = RigheAssistenza.Rows(indice + 1).Cells(2).FormattedValue
                    Qta = RigheAssistenza.Rows(indice + 1).Cells(3).FormattedValue
                    Prezzo = RigheAssistenza.Rows(indice + 1).Cells(4).FormattedValue
                    STotale = RigheAssistenza.Rows(indice + 1).Cells(5).FormattedValue
                    Sc1 = RigheAssistenza.Rows(indice + 1).Cells(6).FormattedValue
                    Sc2 = RigheAssistenza.Rows(indice + 1).Cells(7).FormattedValue
                    CodIva = RigheAssistenza.Rows(indice + 1).Cells(8).FormattedValue
                    Totale = RigheAssistenza.Rows(indice + 1).Cells(9).FormattedValue
                    Giacenza = Val(RigheAssistenza.Rows(indice + 1).Cells(NumColGiu).Value)
                    Articolo = Val(RigheAssistenza.Rows(indice + 1).Cells(NumColArticolo).Value)
                    Scarica = RigheAssistenza.Rows(indice + 1).Cells(NumColScarica).FormattedValue
                    Seriale = RigheAssistenza.Rows(indice + 1).Cells(NumColSeriale).FormattedValue
                    Imponibile = RigheAssistenza.Rows(indice + 1).Cells(NumColImponibile).FormattedValue
                    ImportoIva = RigheAssistenza.Rows(indice + 1).Cells(16).FormattedValue
                    Ivato = RigheAssistenza.Rows(indice + 1).Cells(NumColIvato).FormattedValue
                    CodiceMagazzino = RigheAssistenza.Rows(indice + 1).Cells(NumColCodiceMagazzino).FormattedValue

                    ' Removing C at 3 leaves A, blank, B; writing C's values into row 1 gives A,
                    ' C, B.
                    .Rows.RemoveAt(indice + 1)
                    RigheAssistenza.Rows(indice - 1).Cells(0).Value = Codice
                    RigheAssistenza.Rows(indice - 1).Cells(1).Value = Descrizione
                    RigheAssistenza.Rows(indice - 1).Cells(2).Value = UM
                    RigheAssistenza.Rows(indice - 1).Cells(3).Value = Qta
                    RigheAssistenza.Rows(indice - 1).Cells(4).Value = Prezzo
                    RigheAssistenza.Rows(indice - 1).Cells(5).Value = STotale
                    RigheAssistenza.Rows(indice - 1).Cells(6).Value = Sc1
                    RigheAssistenza.Rows(indice - 1).Cells(7).Value = Sc2
                    RigheAssistenza.Rows(indice - 1).Cells(8).Value = CodIva
                    RigheAssistenza.Rows(indice - 1).Cells(9).Value = Totale
                    RigheAssistenza.Rows(indice - 1).Cells(NumColGiu).Value = Giacenza
                    RigheAssistenza.Rows(indice - 1).Cells(NumColArticolo).Value = Articolo
                    RigheAssistenza.Rows(indice - 1).Cells(NumColScarica).Value = Scarica
                    RigheAssistenza.Rows(indice - 1).Cells(NumColSeriale).Value = Seriale
                    RigheAssistenza.Rows(indice - 1).Cells(NumColImponibile).Value = Imponibile
                    RigheAssistenza.Rows(indice - 1).Cells(16).Value = ImportoIva
                    RigheAssistenza.Rows(indice - 1).Cells(NumColIvato).Value = Ivato
                    RigheAssistenza.Rows(indice - 1).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino
                End If
                ' This is set whenever the up column is clicked, including on the top row where
                ' nothing moved.
                Modificato = True
            End If
            ' Moving down swaps the clicked row with the one below by the same technique: insert a
            ' blank at the clicked row, then move the lower neighbour into it.
            If .CurrentCellAddress.X = NumColGiu Then
                Dim indice As Integer = .CurrentRow.Index 'ottengo l'indice di riga
                Dim Codice As String
                Dim Descrizione As String
                Dim UM As String
                Dim Qta As String
                Dim Prezzo As String
                Dim STotale As String
                Dim Sc1 As String
                Dim Sc2 As String
                Dim CodIva As String
                Dim Totale As String
                Dim Seriale As String
                Dim Giacenza As Integer
                Dim Articolo As Integer
                Dim Scarica As String
                Dim CodiceMagazzino As String
                Dim Imponibile As String
                Dim ImportoIva As String, Ivato As String
                ' RowCount - 2 is the last row the loops here treat as data, so that row cannot go
                ' down. With A, B, C plus the last row (RowCount 4) and A clicked (indice 0):
                ' inserting at 0 gives blank, A, B, C, and B sits at indice + 2.
                If indice < RigheAssistenza.RowCount - 2 Then
                    .Rows.Insert(indice, 1)
                    Codice = (RigheAssistenza.Rows(indice + 2).Cells(0).FormattedValue)
                    Descrizione = RigheAssistenza.Rows(indice + 2).Cells(1).FormattedValue
                    UM = RigheAssistenza.Rows(indice + 2).Cells(2).FormattedValue
                    Qta = RigheAssistenza.Rows(indice + 2).Cells(3).FormattedValue
                    Prezzo = RigheAssistenza.Rows(indice + 2).Cells(4).FormattedValue
                    STotale = RigheAssistenza.Rows(indice + 2).Cells(5).FormattedValue
                    Sc1 = RigheAssistenza.Rows(indice + 2).Cells(6).FormattedValue
                    Sc2 = RigheAssistenza.Rows(indice + 2).Cells(7).FormattedValue
                    CodIva = RigheAssistenza.Rows(indice + 2).Cells(8).FormattedValue
                    Totale = RigheAssistenza.Rows(indice + 2).Cells(9).FormattedValue
                    Giacenza = Val(RigheAssistenza.Rows(indice + 2).Cells(NumColGiu).Value)
                    Articolo = Val(RigheAssistenza.Rows(indice + 2).Cells(NumColArticolo).Value)
                    Scarica = RigheAssistenza.Rows(indice + 2).Cells(NumColScarica).FormattedValue
                    Seriale = RigheAssistenza.Rows(indice + 2).Cells(NumColSeriale).FormattedValue
                    Imponibile = RigheAssistenza.Rows(indice + 2).Cells(NumColImponibile).FormattedValue
                    ImportoIva = RigheAssistenza.Rows(indice + 2).Cells(16).FormattedValue
                    Ivato = RigheAssistenza.Rows(indice + 2).Cells(NumColIvato).FormattedValue
                    CodiceMagazzino = RigheAssistenza.Rows(indice + 2).Cells(NumColCodiceMagazzino).FormattedValue

                    ' Removing B at 2 leaves blank, A, C; writing B into row 0 gives B, A, C.
                    .Rows.RemoveAt(indice + 2)
                    RigheAssistenza.Rows(indice).Cells(0).Value = Codice
                    RigheAssistenza.Rows(indice).Cells(1).Value = Descrizione
                    RigheAssistenza.Rows(indice).Cells(2).Value = UM
                    RigheAssistenza.Rows(indice).Cells(3).Value = Qta
                    RigheAssistenza.Rows(indice).Cells(4).Value = Prezzo
                    RigheAssistenza.Rows(indice).Cells(5).Value = STotale
                    RigheAssistenza.Rows(indice).Cells(6).Value = Sc1
                    RigheAssistenza.Rows(indice).Cells(7).Value = Sc2
                    RigheAssistenza.Rows(indice).Cells(8).Value = CodIva
                    RigheAssistenza.Rows(indice).Cells(9).Value = Totale
                    RigheAssistenza.Rows(indice).Cells(NumColGiu).Value = Giacenza
                    RigheAssistenza.Rows(indice).Cells(NumColArticolo).Value = Articolo
                    RigheAssistenza.Rows(indice).Cells(NumColScarica).Value = Scarica
                    RigheAssistenza.Rows(indice).Cells(NumColSeriale).Value = Seriale
                    RigheAssistenza.Rows(indice).Cells(NumColImponibile).Value = Imponibile
                    RigheAssistenza.Rows(indice).Cells(16).Value = ImportoIva
                    RigheAssistenza.Rows(indice).Cells(NumColIvato).Value = Ivato
                    RigheAssistenza.Rows(indice).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino

                    Modificato = True
                End If
            End If
            ' Clears the highlight left on the moved rows after either move.
            RigheAssistenza.ClearSelection()
        End With
    End Sub
    Private Sub RigheAssistenza_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RigheAssistenza.LostFocus
        ' No row stays highlighted once the grid loses focus.
        RigheAssistenza.ClearSelection()
    End Sub
    Private Sub RigheAssistenza_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RigheAssistenza.CellMouseLeave
        ' Resets the form cursor that CellMouseMove may have changed.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub RigheAssistenza_CellMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles RigheAssistenza.CellMouseMove
        'Lo scopo di questa sub è quella di scegliere il tipo di mouse che può essere: Default, IBeam o Hand
        'e decidere quale usare in base alla colonna selezionata
        If e.ColumnIndex = NumColSu Or e.ColumnIndex = NumColGiu Or e.ColumnIndex = 2 Or e.ColumnIndex = 8 Or e.ColumnIndex = NumColCodiceMagazzino Or (e.RowIndex = -1 And e.ColumnIndex = 5) Or (e.RowIndex = -1 And e.ColumnIndex = 6) Or (e.RowIndex = -1 And e.ColumnIndex = 7) Then
            ' Hand covers the arrow buttons, the three combo columns (U.M., Iva, warehouse) in any
            ' row, and the header cells of columns 5 to 7. This test comes first, so those headers
            ' get Hand before the IBeam test below, which checks only the column.
            Me.Cursor = System.Windows.Forms.Cursors.Hand 'Mano
        ElseIf e.ColumnIndex = 0 Or e.ColumnIndex = 1 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 Or e.ColumnIndex = 6 Or e.ColumnIndex = 7 Or e.ColumnIndex = NumColSeriale Then
            ' Text-entry columns get IBeam, including their header cells. For example, a data cell
            ' in column 5 lands here, while its header (RowIndex -1) was already caught above.
            Me.Cursor = System.Windows.Forms.Cursors.IBeam   'Cursore
        Else
            ' Checkbox columns, the read-only total at 9 and the value columns at 15 to 17 keep
            ' the default cursor.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub
    Private Sub TimerColonnaDescrizione_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerColonnaDescrizione.Tick
        ' Commits whatever is being edited in the grid, then stops the timer so each start gives
        ' exactly one tick.
        RigheAssistenza.EndEdit()
        TimerColonnaDescrizione.Stop()
    End Sub
    Private Sub TimerColonnaQta_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerColonnaQta.Tick
        ' RimaniInCodice chooses between moving on to the quantity and staying on the code.
        If RimaniInCodice = False Then
            RigheAssistenza.Focus()
            ' Column 3 is the quantity column of the same row. Doing this from a timer tick sets
            ' CurrentCell outside any grid event handler, where setting it can raise a
            ' reentrant-call exception.
            RigheAssistenza.CurrentCell = RigheAssistenza.Item(3, RigheAssistenza.CurrentRow.Index)
        Else
            RigheAssistenza.Focus()
            ' The row is blanked and the cursor returns to the code column. The flag is reset so
            ' the next tick goes to the quantity again.
            PulisciRiga(RigheAssistenza.CurrentRow.Index)
            RigheAssistenza.CurrentCell = RigheAssistenza.Item(0, RigheAssistenza.CurrentRow.Index)
            RimaniInCodice = False
        End If
        ' Stopping here makes this another one-shot timer.
        TimerColonnaQta.Stop()
    End Sub
    Public Sub PulisciRiga(ByVal NumeroRiga As Integer)
        Dim Colonna As Integer
        ' Every column is cleared, the hidden ones included.
        For Colonna = 0 To RigheAssistenza.ColumnCount - 1
            ' The Articolo and Scarica checkbox cells get False because they need a Boolean. Every
            ' other cell gets "", which the combo columns accept through their leading "" item.
            If Colonna <> NumColArticolo And Colonna <> NumColScarica Then
                RigheAssistenza.Rows.Item(NumeroRiga).Cells(Colonna).Value = ""
            Else
                RigheAssistenza.Rows.Item(NumeroRiga).Cells(Colonna).Value = False
            End If
        Next
    End Sub
End Class
