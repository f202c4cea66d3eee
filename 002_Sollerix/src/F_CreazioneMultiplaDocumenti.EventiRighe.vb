' Handles the row grid of the multiple-document creation form. It moves rows up or down when an
' arrow column is clicked, sets the mouse cursor by cell, runs one-shot timers that finish an edit
' or steer focus around the quantity column, clears a row, and expands a kit into its component
' rows. Row moves insert a blank row, copy the moved row's cells into it and remove the original,
' so any column that must survive a move has to be copied explicitly. The routines share the
' column index fields (NumColSu, NumColGiu, NumColArticolo and others) and the form's Modificato
' and RimaniInCodice flags. The kit routine reads the bill of materials through the shared
' connection and fills price, VAT and totals from the form's quantity, VAT-included and warehouse
' controls.
Imports System
Imports System.IO.Directory
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Threading
Imports System.Net.Mail
Imports System.Data.DataTable
Imports ActiveReports

Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    'PARTE PER PULIRE RIGA QUANTITA ' '

#Region "GRIGLIA"

    ' *************************************** GRIGLIA *************************************** '
    ' ROUTINE MOVIMENTO RIGHE FATTURE '
    Private Sub RigheCreazioneMultiplaDocumenti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RigheCreazioneMultiplaDocumenti.MouseUp
        ' Saves the current width of column 0 on every mouse-up in the grid, under a key built
        ' from the form name and the column index, before any row logic runs.
        ScriviVarDouble("F_CreazioneMultiplaDocumenti_DimColonna" & 0, RigheCreazioneMultiplaDocumenti.Columns(0).Width)

        Dim Indice As Integer

        Dim CodiceArticolo As String
        Dim CodiceIva As String
        Dim Prezzo As String
        Dim Descrizione As String
        Dim UM As String
        Dim Articolo As String
        Dim IdArticolo As Integer

        Dim DescrizioneArticolo As String
        Dim Quantita As String
        Dim DataConsegna As String
        Dim Scarica As String
        Dim CodiceMagazzino As Integer
        Dim Totale As String
        Dim Imponibile As String
        Dim Magazzino As Object
        Dim Seriale As Object

        ' Errors while reading CurrentRow are suppressed only for this check; normal error
        ' handling is restored right after it.
        On Error Resume Next

        ' No move is attempted when the current row is the grid's last row or when the grid holds
        ' a single row.
        If RigheCreazioneMultiplaDocumenti.RowCount - 1 = RigheCreazioneMultiplaDocumenti.CurrentRow.Index Or RigheCreazioneMultiplaDocumenti.RowCount = 1 Then
            Exit Sub
        End If

        On Error GoTo 0

        'Controllo dove è stato fatto il Mouse UP per capire se bisogna spostare il rigo su o giù
        Dim PosizioneCella As Point

        ' CurrentCellAddress holds the column in X and the row in Y; only X is compared against
        ' the arrow columns.
        PosizioneCella = RigheCreazioneMultiplaDocumenti.CurrentCellAddress

        If PosizioneCella.X = NumColSu Then
            'Freccia rigo SU
            'Salva la riga corrente e quella in alto e cambiale
            Indice = RigheCreazioneMultiplaDocumenti.CurrentRow.Index
            ' Row 0 has nothing above it, so no rows move there, although Modificato is still set
            ' below.
            If Indice > 0 Then
                ' Inserting above shifts both rows down by one. For current row 3, the blank lands
                ' at 2, the row above moves to 3 and the current row to 4, which is why the values
                ' are read from Indice + 1.
                RigheCreazioneMultiplaDocumenti.Rows.Insert(Indice - 1, 1)
                'Salvo rigo sotto
                CodiceArticolo = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(0).FormattedValue
                Descrizione = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(1).FormattedValue
                Articolo = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(2).FormattedValue
                CodiceIva = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(3).FormattedValue
                Prezzo = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(4).FormattedValue

                DataConsegna = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(5).FormattedValue
                DescrizioneArticolo = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(6).FormattedValue

                Quantita = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(7).FormattedValue
                UM = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(8).FormattedValue
                Totale = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(9).FormattedValue

                ' These two columns go through Val so they are copied as numbers. Magazzino and
                ' Seriale keep their raw Value, and every other cell is copied as its displayed,
                ' formatted text.
                IdArticolo = Val(RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(NumColGiu).Value)
                CodiceMagazzino = Val(RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(NumColArticolo).Value)

                Scarica = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(NumColScarica).FormattedValue
                Imponibile = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(NumColImponibile).FormattedValue
                Magazzino = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(NumColCodiceMagazzino).Value
                Seriale = RigheCreazioneMultiplaDocumenti.Rows(Indice + 1).Cells(NumColSeriale).Value

                ' Removing the copied row before writing leaves the former upper row at Indice, so
                ' after the writes the two rows have swapped places.
                RigheCreazioneMultiplaDocumenti.Rows.RemoveAt(Indice + 1)
                'Sostiuisci a quella sopra
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(0).Value = CodiceArticolo
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(1).Value = Descrizione
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(2).Value = Articolo
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(3).Value = CodiceIva
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(4).Value = Prezzo
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(5).Value = DataConsegna
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(6).Value = DescrizioneArticolo
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(7).Value = Quantita
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(8).Value = UM
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(9).Value = Totale
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(NumColGiu).Value = IdArticolo
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(NumColArticolo).Value = CodiceMagazzino
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(NumColScarica).Value = Scarica
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(NumColImponibile).Value = Imponibile
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(NumColCodiceMagazzino).Value = Magazzino
                RigheCreazioneMultiplaDocumenti.Rows(Indice - 1).Cells(NumColSeriale).Value = Seriale
            End If
            ' Set whenever the up column was clicked, even when no row moved.
            Modificato = True
        End If

        ' Read again because the up branch may have inserted and removed rows.
        PosizioneCella = RigheCreazioneMultiplaDocumenti.CurrentCellAddress

        If PosizioneCella.X = NumColGiu Then
            Indice = RigheCreazioneMultiplaDocumenti.CurrentRow.Index
            ' RowCount - 2 is the last index that still has a row below it to swap with. With 6
            ' rows and current row 2, 2 < 4 passes; on row 4 nothing moves.
            If Indice < RigheCreazioneMultiplaDocumenti.RowCount - 2 Then
                ' Inserting at the current index pushes the current row to Indice + 1 and the row
                ' below to Indice + 2. That row is copied into the blank at Indice and then
                ' removed, so the two rows swap.
                RigheCreazioneMultiplaDocumenti.Rows.Insert(Indice, 1)
                'Salvo rigo sotto
                CodiceArticolo = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(0).FormattedValue
                Descrizione = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(1).FormattedValue
                Articolo = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(2).FormattedValue
                CodiceIva = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(3).FormattedValue
                Prezzo = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(4).FormattedValue

                DataConsegna = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(5).FormattedValue
                DescrizioneArticolo = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(6).FormattedValue

                Quantita = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(7).FormattedValue
                UM = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(8).FormattedValue
                Totale = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(9).FormattedValue

                IdArticolo = Val(RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(NumColGiu).Value)
                CodiceMagazzino = Val(RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(NumColArticolo).Value)

                Scarica = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(NumColScarica).FormattedValue
                Imponibile = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(NumColImponibile).FormattedValue
                Magazzino = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(NumColCodiceMagazzino).Value
                Seriale = RigheCreazioneMultiplaDocumenti.Rows(Indice + 2).Cells(NumColSeriale).Value

                RigheCreazioneMultiplaDocumenti.Rows.RemoveAt(Indice + 2)
                'Sostiuisci a quella sopra
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(0).Value = CodiceArticolo
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(1).Value = Descrizione
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(2).Value = Articolo
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(3).Value = CodiceIva
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(4).Value = Prezzo
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(5).Value = DataConsegna
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(6).Value = DescrizioneArticolo
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(7).Value = Quantita
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(8).Value = UM
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(9).Value = Totale
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(NumColGiu).Value = IdArticolo
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(NumColArticolo).Value = CodiceMagazzino
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(NumColScarica).Value = Scarica
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(NumColImponibile).Value = Imponibile
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(NumColCodiceMagazzino).Value = Magazzino
                RigheCreazioneMultiplaDocumenti.Rows(Indice).Cells(NumColSeriale).Value = Seriale
            End If
            ' Set whenever the down column was clicked, even when the row was already last and
            ' nothing moved.
            Modificato = True
        End If

        ' Clears any selection left by the click or by the row shuffle.
        RigheCreazioneMultiplaDocumenti.ClearSelection()

    End Sub

    ''' <summary>
    ''' Leaves no row highlighted once the grid loses focus.
    ''' </summary>
    Private Sub RigheCreazioneMultiplaDocumenti_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles RigheCreazioneMultiplaDocumenti.LostFocus
        RigheCreazioneMultiplaDocumenti.ClearSelection()
    End Sub

    ''' <summary>
    ''' Restores the default cursor that CellMouseMove may have changed.
    ''' </summary>
    Private Sub RigheCreazioneMultiplaDocumenti_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RigheCreazioneMultiplaDocumenti.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' In VB, And binds tighter than Or, so columns 5, 6 and 7 get the hand cursor only on their
    ''' header cells (RowIndex -1). Their data cells fall through to the I-beam test together with
    ''' the other editable text columns.
    ''' </summary>
    Private Sub RigheCreazioneMultiplaDocumenti_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles RigheCreazioneMultiplaDocumenti.CellMouseMove
        'COntrollo dove si trova il mouse se lo metto sul triangolo mi da la freccia
        If e.ColumnIndex = NumColSu Or e.ColumnIndex = NumColGiu Or e.ColumnIndex = 2 Or e.ColumnIndex = 8 Or e.ColumnIndex = NumColCodiceMagazzino Or e.RowIndex = -1 And e.ColumnIndex = 5 Or e.RowIndex = -1 And e.ColumnIndex = 6 Or e.RowIndex = -1 And e.ColumnIndex = 7 Then
            Me.Cursor = Cursors.Hand
        Else
            'Controllo se mouse è nella colonne DESCRIZIONE CODICE ALTERNATIVO oppure SERIALI
            If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 Or e.ColumnIndex = 6 Or e.ColumnIndex = 7 Or e.ColumnIndex = NumColSeriale Then
                Me.Cursor = Cursors.IBeam
            Else
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' One-shot timer that commits the grid's pending edit and then stops itself, so it fires once
    ''' per Start.
    ''' </summary>
    Private Sub TimerColonnaDescrizione_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerColonnaDescrizione.Tick
        Me.RigheCreazioneMultiplaDocumenti.EndEdit()
        Me.TimerColonnaDescrizione.Stop()
    End Sub

    ''' <summary>
    ''' One-shot timer that stops itself after acting once.
    ''' </summary>
    Private Sub TimerColonnaQta_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerColonnaQta.Tick

        ' Normally the cursor jumps to column 3 of the current row. When RimaniInCodice is set,
        ' the row is cleared, the cursor returns to column 0, and the flag is reset so the next
        ' tick takes the normal path.
        If RimaniInCodice = False Then
            RigheCreazioneMultiplaDocumenti.Focus()
            RigheCreazioneMultiplaDocumenti.CurrentCell = Me.RigheCreazioneMultiplaDocumenti(3, RigheCreazioneMultiplaDocumenti.CurrentRow.Index)
        Else
            Me.RigheCreazioneMultiplaDocumenti.Focus()
            PulisciRiga(Me.RigheCreazioneMultiplaDocumenti.CurrentRow.Index)
            Me.RigheCreazioneMultiplaDocumenti.CurrentCell = Me.RigheCreazioneMultiplaDocumenti(0, RigheCreazioneMultiplaDocumenti.CurrentRow.Index)

            Me.RimaniInCodice = False
        End If
        'FINE PER PULISCI RIGA QUANTITA'

        Me.TimerColonnaQta.Stop()
    End Sub

    ''' <summary>
    ''' Blanks every column of the given row: NumColArticolo and NumColScarica receive False, and
    ''' every other column an empty string. NumeroRiga must be a valid row index.
    ''' </summary>
    Public Sub PulisciRiga(ByVal NumeroRiga As Integer)
        Dim i As Integer

        For i = 0 To Me.RigheCreazioneMultiplaDocumenti.ColumnCount - 1

            If i <> NumColArticolo And i <> NumColScarica Then
                Me.RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(i).Value = ""
            Else
                Me.RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(i).Value = False
            End If

        Next i

    End Sub
    ''' <summary>
    ''' Expands a kit into component rows at or below the kit row, reading the component list from
    ''' TabellaDistintaBase in Ordinamento order. With On Error Resume Next active for the whole
    ''' routine, any failing lookup or cell write is skipped and execution continues with the next
    ''' statement.
    ''' </summary>
    Public Sub InserisciArticoliCollegatiKIT(ByVal CodiceArticoloKIT As String, ByVal NumeroRigaArticoloKIT As Integer)

        Dim CmdArticoliCollegati As New OleDbCommand
        Dim DatiLettiCollegati As OleDbDataReader
        Dim i As Integer
        Dim RigaCorrente As Integer
        Dim Travasato As Boolean
        Dim TipoPrezzo As String

        On Error Resume Next

        Travasato = False
        ' The ? placeholder is positional in OleDb, so the single parameter added below fills it
        ' regardless of its name.
        g_Comando = "Select * from TabellaDistintaBase where CodiceArticoloComposto = ? ORDER BY Ordinamento "
        CmdArticoliCollegati.CommandText = g_Comando
        CmdArticoliCollegati.Parameters.AddWithValue("@CodiceArticoloComposto", ConvertiInStringa(CodiceArticoloKIT))
        CmdArticoliCollegati.Connection = ConnessioneDB
        DatiLettiCollegati = CmdArticoliCollegati.ExecuteReader

        ' With the kit's code and description hidden, the first component overwrites the kit row
        ' itself (i = 0) and a row is inserted after each write; otherwise components start on the
        ' row below (i = 1) and a row is inserted before each write. Kit on row 4: components on
        ' rows 4, 5, ... against 5, 6, ....
        If Val(TrovaDatiDistintaBaseArticolo(CodiceArticoloKIT, "NascondiCodiceEDescrizioneKIT")) = 1 Then
            Travasato = True
            i = 0
        Else
            i = 1
            Travasato = False
        End If
        ' The price mode of the kit itself decides how every component is priced inside the loop.
        TipoPrezzo = TrovaDatiArticolo(ConvertiInStringa(CodiceArticoloKIT), "TipologiaPrezziDistinta")

        If Not DatiLettiCollegati Is Nothing AndAlso DatiLettiCollegati.HasRows = True Then
            Do While DatiLettiCollegati.Read = True
                ' Writes go to the kit row plus i on rows inserted there, so the rows below the
                ' kit move down instead of being overwritten.
                RigaCorrente = NumeroRigaArticoloKIT + i

                If Travasato = False Then
                    Me.RigheCreazioneMultiplaDocumenti.Rows.Insert(RigaCorrente, 1)
                End If
                Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(0).Value = DatiLettiCollegati("CodiceArticolo")
                Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(1).Value = DatiLettiCollegati("DescrizioneArticolo")
                Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(2).Value = DatiLettiCollegati("UMArticolo")

                ' A non-zero quantity in the entry box scales each component. For example, 2 per
                ' kit with 3 entered gives 6, formatted to g_DecimaliQta decimals. A zero entry
                ' keeps the per-kit quantity.
                If ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text) <> 0 Then
                    Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(3).Value = FormatNumber(DatiLettiCollegati("QuantitaArticolo") * ConvertiInNumero(Me.QtaInserimentoArticoloInGriglia.Text), g_DecimaliQta)
                Else
                    Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(3).Value = FormatNumber(DatiLettiCollegati("QuantitaArticolo"), g_DecimaliQta)
                End If
                ' The VAT code is written before the price because the VAT-included step below
                ' reads it back from cell 8.
                Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(8).Value = TrovaDatiArticolo(DatiLettiCollegati("CodiceArticolo"), "CodiceIva")

                ' Manual mode, or list mode with no list on the component, uses the price stored
                ' in the bill of materials. Any other case looks up the price by component code
                ' and list.
                If TipoPrezzo = "Manuali" Or (TipoPrezzo = "Da Listino" And DatiLettiCollegati("Listino") = "") Then
                    Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(4).Value = FormatNumber(DatiLettiCollegati("PrezzoArticolo"), g_DecimaliPrezzo)
                Else
                    Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(ConvertiInStringa(DatiLettiCollegati("CodiceArticolo")), ConvertiInStringa(DatiLettiCollegati("Listino")), False, ""), g_DecimaliPrezzo)
                End If

                ' With VAT included, the formatted price is converted back to a number and
                ' replaced by its VAT-inclusive value, using the rate of the code in cell 8.
                If IvaInclusa.Checked = True Then
                    Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(4).Value = AggiungiIva(ConvertiInNumeroPerDB(Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(4).FormattedValue), TrovaValoreCodiceIva(Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(8).FormattedValue))
                End If

                Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(6).Value = ""
                Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(7).Value = ""
                ' The row total is computed from the cells just filled, and a zero total is shown
                ' as an empty cell.
                Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(9).Value = FormatNumber(TotaleRiga(RigaCorrente), g_DecimaliValuta)
                If ConvertiInNumero(Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(9).Value) = 0 Then Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(9).Value = ""

                ' NumColArticolo is set to 1. The warehouse cell gets the form's warehouse code
                ' and its description joined by a dash.
                Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(NumColArticolo).Value = 1
                Me.RigheCreazioneMultiplaDocumenti.Rows(RigaCorrente).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text)


                If Travasato = True Then
                    Me.RigheCreazioneMultiplaDocumenti.Rows.Insert(RigaCorrente + 1, 1)
                End If

                i = i + 1
            Loop
        End If

        ' If the reader was never created, this call fails and the error is skipped.
        DatiLettiCollegati.Close()

        ' Example: a hidden kit on row 4 with three components writes rows 4, 5 and 6 and inserts
        ' blanks at 5, 6 and 7; i ends at 3, so row 7 is removed. With no components, i stays 0
        ' and nothing is removed.
        If Travasato = True And i > 0 Then
            ' In the hidden case a row was inserted after the last component; one row is removed
            ' here to make up for it.
            Me.RigheCreazioneMultiplaDocumenti.Rows.RemoveAt(NumeroRigaArticoloKIT + i)
        End If

        On Error GoTo 0

    End Sub

#End Region

End Class
