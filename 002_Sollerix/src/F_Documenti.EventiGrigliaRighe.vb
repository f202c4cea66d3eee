' Handles mouse, cursor and keyboard events for the Righe grid of document lines on F_Documenti.
' On mouse-up the handler saves the first column's width, then acts on the button column that was
' clicked: it opens the Altri Dati dialog for the line, or moves the line one place up or down. A
' move inserts an empty row, copies a fixed set of cells into it from the row being shifted, and
' removes that source row. After a move, the line indices stored in column 6 of GrigliaAltriDati
' are swapped so they follow the rows, and Modificato is set. Mouse-move picks a cursor shape for
' each column, and the form's KeyPress turns dots into commas, swallows Enter in most editable
' columns and sets CellaModificata.
Imports System.Data.OleDb
Imports System.Math

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    'Colonne griglia prima riga.

    Private Sub Righe_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Righe.MouseUp

        'Questa chiamata serve per memorizzare l'eventuale modifica della larghezza della prima colonna della griglia righe
        'fatta dall'utente; il numero "0" dentro " DimColonna(0)" corrisponde all'indirizzo della prima colonna.
        ScriviVarDouble("F_Documenti_DimColonna" & CStr(0), Righe.Columns(0).Width)

        'Evita messaggio errore quando si sposta l'ultima riga della griglia.
        On Error Resume Next
        ' Or does not short-circuit, so both sides are evaluated. The exit skips every button
        ' action when the current row is the grid's last row or when the grid holds a single row,
        ' so a line cannot be moved or opened from that last position.
        If Righe.RowCount - 1 = Righe.CurrentRow.Index Or Righe.RowCount = 1 Then Exit Sub
        On Error GoTo 0

        Dim IndiceTemp As Integer

        ' These holding variables keep one line's cells while its row is removed and rewritten.
        ' The same set serves both the up move and the down move, so any change to it affects
        ' both.
        Dim ArticoloT As Integer
        Dim CaricaT As Integer
        Dim Colonna16T As Integer
        Dim EnasarcoT As Integer
        Dim Evaso2aT As Double
        Dim OrdinaPerCliente2aT As Integer
        Dim OrdinaAFornitore2aT As Integer
        Dim RitenutaT As Integer
        Dim ScaricaT As Integer

        Dim Codice1aT As String
        Dim CodiceContatore1aT As String
        Dim Descrizione1aT As String
        Dim DescrizioneLibera1aT As String
        Dim Prezzo1aT As String
        Dim PrezzoTotale1aT As String
        Dim Quantita1aT As String
        Dim QuantitaTot1aT As String
        Dim RifN1aT As String
        Dim RifT1aT As String
        Dim Um1aT As String
        Dim Seriale1aT As String
        Dim Imponibile1aT As String
        Dim ImportoIva1aT As String
        Dim Ivato1aT As String
        Dim CodiceMagazzino1aT As String
        Dim NumeroLotto1aT As String
        Dim ScadenzaLotto1aT As String

        Dim R As Integer

        'Se è stato cliccato sul pulsante della colonna "Altri Dati".
        If Righe.CurrentCellAddress.X = NumColAltriDati Then
            On Error Resume Next
            ' Disposing first means that My.Forms builds a fresh instance on the next access, so
            ' nothing from a previous opening carries over. The line index reaches the dialog
            ' through RigaDocumento.Text. Closed, a modal dialog is only hidden: it goes after its use.
            My.Forms.F_AltriDatiGestionali.Dispose()
            My.Forms.F_AltriDatiGestionali.RigaDocumento.Text = Righe.CurrentRow.Index
            My.Forms.F_AltriDatiGestionali.ShowDialog()
            My.Forms.F_AltriDatiGestionali.Dispose()
            On Error GoTo 0
        End If

        'Se è stato cliccato sul pulsante della colonna "Sposta su".
        If Righe.CurrentCellAddress.X = NumColPulsanteSu Then
            'Ricava il no. di riga corrente in cui c'è il mouse
            IndiceTemp = Righe.CurrentRow.Index

            'Inserisce una riga nella posizione precedente a quella di partenza.
            If IndiceTemp > 0 Then
                ' For example, with rows A(0), B(1), C(2) and a click on B, IndiceTemp is 1.
                ' Inserting at 0 gives blank, A, B, C, so B now sits at IndiceTemp + 1. B is read
                ' from that row and the row is removed, which gives blank, A, C. B is then written
                ' into row 0, giving B, A, C, and A ends up at IndiceTemp.
                Righe.Rows.Insert(IndiceTemp - 1, 1)
                'Copia i dati dalla riga una avanti.
                Codice1aT = Righe.Rows(IndiceTemp + 1).Cells(0).FormattedValue
                Descrizione1aT = Righe.Rows(IndiceTemp + 1).Cells(1).FormattedValue
                Quantita1aT = Righe.Rows(IndiceTemp + 1).Cells(2).FormattedValue
                Um1aT = Righe.Rows(IndiceTemp + 1).Cells(3).FormattedValue
                Prezzo1aT = Righe.Rows(IndiceTemp + 1).Cells(4).FormattedValue
                QuantitaTot1aT = Righe.Rows(IndiceTemp + 1).Cells(5).FormattedValue
                RifN1aT = Righe.Rows(IndiceTemp + 1).Cells(6).FormattedValue
                RifT1aT = Righe.Rows(IndiceTemp + 1).Cells(7).FormattedValue
                DescrizioneLibera1aT = Righe.Rows(IndiceTemp + 1).Cells(8).FormattedValue
                CodiceContatore1aT = Righe.Rows(IndiceTemp + 1).Cells(9).FormattedValue
                PrezzoTotale1aT = Righe.Rows(IndiceTemp + 1).Cells(NumColPrezzoTotale).FormattedValue

                ' Flag columns are read from Value through Val, so an empty or non-numeric cell
                ' becomes 0. The text columns use FormattedValue, which is the displayed string.
                ' Evaso is parsed back from its display text with ConvertiInNumero.
                RitenutaT = Val(Righe.Rows(IndiceTemp + 1).Cells(NumColRitenuta).Value)
                EnasarcoT = Val(Righe.Rows(IndiceTemp + 1).Cells(NumColEnasarco).Value)
                ArticoloT = Val(Righe.Rows(IndiceTemp + 1).Cells(NumColArticolo).Value)
                ScaricaT = Val(Righe.Rows(IndiceTemp + 1).Cells(NumColScarica).Value)
                CaricaT = Val(Righe.Rows(IndiceTemp + 1).Cells(NumColCarica).Value)
                Colonna16T = Val(Righe.Rows(IndiceTemp + 1).Cells(16).Value)
                OrdinaPerCliente2aT = Val(Righe.Rows(IndiceTemp + 1).Cells(NumColOrdinaPerCliente).Value)
                OrdinaAFornitore2aT = Val(Righe.Rows(IndiceTemp + 1).Cells(NumColOrdinaAFornitore).Value)
                Evaso2aT = ConvertiInNumero(Righe.Rows(IndiceTemp + 1).Cells(NumColEvaso).FormattedValue)

                Seriale1aT = Righe.Rows(IndiceTemp + 1).Cells(NumColSeriale).FormattedValue

                Imponibile1aT = Righe.Rows(IndiceTemp + 1).Cells(NumColImponibile).FormattedValue
                ImportoIva1aT = Righe.Rows(IndiceTemp + 1).Cells(NumColIva).FormattedValue
                Ivato1aT = Righe.Rows(IndiceTemp + 1).Cells(NumColIvato).FormattedValue
                CodiceMagazzino1aT = Righe.Rows(IndiceTemp + 1).Cells(NumColCodiceMagazzino).FormattedValue
                NumeroLotto1aT = Righe.Rows(IndiceTemp + 1).Cells(NumColNumeroLotto).FormattedValue
                ' Only the columns read here travel with the line. Any other column of the moved
                ' row is not carried into the inserted row, so a new column must be added to the
                ' reads and the writes of both the up move and the down move.
                ScadenzaLotto1aT = Righe.Rows(IndiceTemp + 1).Cells(NumColScadenzaLotto).FormattedValue
                'Cancella la riga di partenza.
                Righe.Rows.RemoveAt(IndiceTemp + 1)

                'Copia i dati ricavati sulla riga sopra.
                Righe.Rows(IndiceTemp - 1).Cells(0).Value = Codice1aT
                Righe.Rows(IndiceTemp - 1).Cells(1).Value = Descrizione1aT
                Righe.Rows(IndiceTemp - 1).Cells(2).Value = Quantita1aT
                Righe.Rows(IndiceTemp - 1).Cells(3).Value = Um1aT
                Righe.Rows(IndiceTemp - 1).Cells(4).Value = Prezzo1aT
                Righe.Rows(IndiceTemp - 1).Cells(5).Value = QuantitaTot1aT
                Righe.Rows(IndiceTemp - 1).Cells(6).Value = RifN1aT
                Righe.Rows(IndiceTemp - 1).Cells(7).Value = RifT1aT
                Righe.Rows(IndiceTemp - 1).Cells(8).Value = DescrizioneLibera1aT
                Righe.Rows(IndiceTemp - 1).Cells(9).Value = CodiceContatore1aT
                Righe.Rows(IndiceTemp - 1).Cells(NumColPrezzoTotale).Value = PrezzoTotale1aT

                Righe.Rows(IndiceTemp - 1).Cells(NumColRitenuta).Value = RitenutaT
                Righe.Rows(IndiceTemp - 1).Cells(NumColEnasarco).Value = EnasarcoT
                Righe.Rows(IndiceTemp - 1).Cells(NumColArticolo).Value = ArticoloT
                Righe.Rows(IndiceTemp - 1).Cells(NumColScarica).Value = ScaricaT
                Righe.Rows(IndiceTemp - 1).Cells(NumColCarica).Value = CaricaT
                Righe.Rows(IndiceTemp - 1).Cells(16).Value = Colonna16T
                Righe.Rows(IndiceTemp - 1).Cells(NumColOrdinaPerCliente).Value = OrdinaPerCliente2aT
                Righe.Rows(IndiceTemp - 1).Cells(NumColOrdinaAFornitore).Value = OrdinaAFornitore2aT
                Righe.Rows(IndiceTemp - 1).Cells(NumColEvaso).Value = Evaso2aT

                Righe.Rows(IndiceTemp - 1).Cells(NumColSeriale).Value = Seriale1aT
                Righe.Rows(IndiceTemp - 1).Cells(NumColImponibile).Value = Imponibile1aT
                Righe.Rows(IndiceTemp - 1).Cells(NumColIva).Value = ImportoIva1aT
                Righe.Rows(IndiceTemp - 1).Cells(NumColIvato).Value = Ivato1aT
                Righe.Rows(IndiceTemp - 1).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino1aT
                Righe.Rows(IndiceTemp - 1).Cells(NumColNumeroLotto).Value = NumeroLotto1aT
                Righe.Rows(IndiceTemp - 1).Cells(NumColScadenzaLotto).Value = ScadenzaLotto1aT

                ' Evaso is always rewritten after the copy: a value of zero or less becomes an
                ' empty cell, and any other value is reformatted with DecimaliQtaDocumento
                ' decimals. For example, 0 shows blank, and 2.5 with two decimals shows as 2.50 in
                ' the current culture's number format.
                If ConvertiInNumero(Righe.Rows(IndiceTemp - 1).Cells(NumColEvaso).Value) <= 0 Then
                    Righe.Rows(IndiceTemp - 1).Cells(NumColEvaso).Value = ""
                Else
                    Righe.Rows(IndiceTemp - 1).Cells(NumColEvaso).Value = FormatNumber(ConvertiInNumero(Righe.Rows(IndiceTemp - 1).Cells(NumColEvaso).Value), DecimaliQtaDocumento)
                End If

                ' The call receives IndiceTemp - 1, which is the new index of the line that was
                ' clicked.
                ColoraFontCellaEvasi(IndiceTemp - 1)

                ' **** Per ogni riga degli Altri Dati se c'e' un riferimento alla riga spostata, 
                ' aggiorna gli altri dati al posto del punto 
                If (GrigliaAltriDati.RowCount > 0) Then
                    For R = 0 To GrigliaAltriDati.RowCount - 1
                        If Val(GrigliaAltriDati.Rows(R).Cells(6).FormattedValue) = IndiceTemp Then
                            GrigliaAltriDati.Rows(R).Cells(6).Value = Val(GrigliaAltriDati.Rows(R).Cells(6).FormattedValue) - 1
                        ElseIf Val(GrigliaAltriDati.Rows(R).Cells(6).FormattedValue) = IndiceTemp - 1 Then
                            GrigliaAltriDati.Rows(R).Cells(6).Value = IndiceTemp
                        End If
                    Next
                    'Colora il pulsante degli Altri Dati nella griglia Righe Documento.
                    ColoraPulsanteAltriDati()
                End If

            End If

            'Segnala che il documento è stato modificato.
            Modificato = True
        End If

        'Se è stato cliccato sul pulsante della colonna "Sposta giù".
        If Righe.CurrentCellAddress.X = NumColPulsanteGiu Then
            'Ricava il no. di riga corrente in cui c'è il mouse
            IndiceTemp = Righe.CurrentRow.Index

            ' The bound is two below RowCount. With RowCount 5, only indices 0 to 2 can move;
            ' index 3 would have to go into index 4, the last row, which the early exit already
            ' excludes. The mechanism mirrors the up move. For example, with A(0), B(1), C(2) and
            ' a click on A, inserting at 0 gives blank, A, B, C. B is read from IndiceTemp + 2,
            ' removed, and written into row 0, so the result is B, A, C.
            If IndiceTemp < Righe.RowCount - 2 Then
                'Inserisce una riga nella posizione corrente
                Righe.Rows.Insert(IndiceTemp, 1)
                'Copia i dati dalla riga sotto a quella corrente.
                Codice1aT = Righe.Rows(IndiceTemp + 2).Cells(0).FormattedValue
                Descrizione1aT = Righe.Rows(IndiceTemp + 2).Cells(1).FormattedValue
                Quantita1aT = Righe.Rows(IndiceTemp + 2).Cells(2).FormattedValue
                Um1aT = Righe.Rows(IndiceTemp + 2).Cells(3).FormattedValue
                Prezzo1aT = Righe.Rows(IndiceTemp + 2).Cells(4).FormattedValue
                QuantitaTot1aT = Righe.Rows(IndiceTemp + 2).Cells(5).FormattedValue
                RifN1aT = Righe.Rows(IndiceTemp + 2).Cells(6).FormattedValue
                RifT1aT = Righe.Rows(IndiceTemp + 2).Cells(7).FormattedValue
                DescrizioneLibera1aT = Righe.Rows(IndiceTemp + 2).Cells(8).FormattedValue
                CodiceContatore1aT = Righe.Rows(IndiceTemp + 2).Cells(9).FormattedValue
                PrezzoTotale1aT = Righe.Rows(IndiceTemp + 2).Cells(NumColPrezzoTotale).FormattedValue

                RitenutaT = Val(Righe.Rows(IndiceTemp + 2).Cells(NumColRitenuta).Value)
                EnasarcoT = Val(Righe.Rows(IndiceTemp + 2).Cells(NumColEnasarco).Value)
                ArticoloT = Val(Righe.Rows(IndiceTemp + 2).Cells(NumColArticolo).Value)
                ScaricaT = Val(Righe.Rows(IndiceTemp + 2).Cells(NumColScarica).Value)
                CaricaT = Val(Righe.Rows(IndiceTemp + 2).Cells(NumColCarica).Value)
                Colonna16T = Val(Righe.Rows(IndiceTemp + 2).Cells(16).Value)
                OrdinaPerCliente2aT = Val(Righe.Rows(IndiceTemp + 2).Cells(NumColOrdinaPerCliente).Value)
                OrdinaAFornitore2aT = Val(Righe.Rows(IndiceTemp + 2).Cells(NumColOrdinaAFornitore).Value)
                Evaso2aT = ConvertiInNumero(Righe.Rows(IndiceTemp + 2).Cells(NumColEvaso).FormattedValue)

                Seriale1aT = Righe.Rows(IndiceTemp + 2).Cells(NumColSeriale).FormattedValue

                Imponibile1aT = Righe.Rows(IndiceTemp + 2).Cells(NumColImponibile).FormattedValue
                ImportoIva1aT = Righe.Rows(IndiceTemp + 2).Cells(NumColIva).FormattedValue
                Ivato1aT = Righe.Rows(IndiceTemp + 2).Cells(NumColIvato).FormattedValue
                CodiceMagazzino1aT = Righe.Rows(IndiceTemp + 2).Cells(NumColCodiceMagazzino).FormattedValue
                NumeroLotto1aT = Righe.Rows(IndiceTemp + 2).Cells(NumColNumeroLotto).FormattedValue
                ScadenzaLotto1aT = Righe.Rows(IndiceTemp + 2).Cells(NumColScadenzaLotto).FormattedValue
                'Cancella la riga copiata.
                Righe.Rows.RemoveAt(IndiceTemp + 2)

                'Copia i dati ricavati sulla riga inserita.
                Righe.Rows(IndiceTemp).Cells(0).Value = Codice1aT
                Righe.Rows(IndiceTemp).Cells(1).Value = Descrizione1aT
                Righe.Rows(IndiceTemp).Cells(2).Value = Quantita1aT
                Righe.Rows(IndiceTemp).Cells(3).Value = Um1aT
                Righe.Rows(IndiceTemp).Cells(4).Value = Prezzo1aT
                Righe.Rows(IndiceTemp).Cells(5).Value = QuantitaTot1aT
                Righe.Rows(IndiceTemp).Cells(6).Value = RifN1aT
                Righe.Rows(IndiceTemp).Cells(7).Value = RifT1aT
                Righe.Rows(IndiceTemp).Cells(8).Value = DescrizioneLibera1aT
                Righe.Rows(IndiceTemp).Cells(9).Value = CodiceContatore1aT
                Righe.Rows(IndiceTemp).Cells(NumColPrezzoTotale).Value = PrezzoTotale1aT

                Righe.Rows(IndiceTemp).Cells(NumColRitenuta).Value = RitenutaT
                Righe.Rows(IndiceTemp).Cells(NumColEnasarco).Value = EnasarcoT
                Righe.Rows(IndiceTemp).Cells(NumColArticolo).Value = ArticoloT
                Righe.Rows(IndiceTemp).Cells(NumColScarica).Value = ScaricaT
                Righe.Rows(IndiceTemp).Cells(NumColCarica).Value = CaricaT
                Righe.Rows(IndiceTemp).Cells(16).Value = Colonna16T
                Righe.Rows(IndiceTemp).Cells(NumColOrdinaPerCliente).Value = OrdinaPerCliente2aT
                Righe.Rows(IndiceTemp).Cells(NumColOrdinaAFornitore).Value = OrdinaAFornitore2aT
                Righe.Rows(IndiceTemp).Cells(NumColEvaso).Value = Evaso2aT

                Righe.Rows(IndiceTemp).Cells(NumColSeriale).Value = Seriale1aT
                Righe.Rows(IndiceTemp).Cells(NumColImponibile).Value = Imponibile1aT
                Righe.Rows(IndiceTemp).Cells(NumColIva).Value = ImportoIva1aT
                Righe.Rows(IndiceTemp).Cells(NumColIvato).Value = Ivato1aT
                Righe.Rows(IndiceTemp).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino1aT
                Righe.Rows(IndiceTemp).Cells(NumColNumeroLotto).Value = NumeroLotto1aT
                Righe.Rows(IndiceTemp).Cells(NumColScadenzaLotto).Value = ScadenzaLotto1aT

                ' Here the Evaso reformatting and ColoraFontCellaEvasi below apply to IndiceTemp.
                ' After the move, that row holds the line that came from below the clicked one,
                ' not the clicked line.
                If ConvertiInNumero(Righe.Rows(IndiceTemp).Cells(NumColEvaso).Value) <= 0 Then
                    Righe.Rows(IndiceTemp).Cells(NumColEvaso).Value = ""
                Else
                    Righe.Rows(IndiceTemp).Cells(NumColEvaso).Value = FormatNumber(ConvertiInNumero(Righe.Rows(IndiceTemp).Cells(NumColEvaso).Value), DecimaliQtaDocumento)
                End If


                ColoraFontCellaEvasi(IndiceTemp)

                ' **** Per ogni riga degli Altri Dati se c'e' un riferimento alla riga spostata, 
                ' aggiorna gli altri dati al posto del punto 
                If (GrigliaAltriDati.RowCount > 0) Then
                    For R = 0 To GrigliaAltriDati.RowCount - 1
                        If Val(GrigliaAltriDati.Rows(R).Cells(6).FormattedValue) = IndiceTemp Then
                            GrigliaAltriDati.Rows(R).Cells(6).Value = Val(GrigliaAltriDati.Rows(R).Cells(6).FormattedValue) + 1
                        ElseIf Val(GrigliaAltriDati.Rows(R).Cells(6).FormattedValue) = IndiceTemp + 1 Then
                            GrigliaAltriDati.Rows(R).Cells(6).Value = IndiceTemp
                        End If
                    Next
                    'Colora il pulsante degli Altri Dati nella griglia Righe Documento.
                    ColoraPulsanteAltriDati()
                End If
            End If

            'Segnala che il documento è stato modificato.
            Modificato = True
        End If

        ' This runs after every click that gets past the early exit, whichever column was hit, so
        ' neither a move nor the dialog leaves rows highlighted.
        Righe.ClearSelection()
    End Sub

    Private Sub Righe_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Righe.LostFocus
        'Evita che al cambio di focus rimanga selezionata qualche riga della griglia Righe Documento.
        Righe.ClearSelection()
    End Sub

    ''' <summary>
    ''' The cursor chosen by Righe_CellMouseMove is form-wide, so it is put back here to keep the
    ''' hand or I-beam from persisting once the pointer leaves a cell.
    ''' </summary>
    Private Sub Righe_CellMouseLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Righe.CellMouseLeave

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Righe_CellMouseMove(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles Righe.CellMouseMove

        ' The hand cursor is tested first, so columns 2 and 9 and the headers of columns 6 to 8
        ' (RowIndex -1) get the hand even though the I-beam test below also lists columns 6 to 8.
        ' The cells of columns 6 to 8 in data rows reach the I-beam test instead.
        If e.ColumnIndex = NumColAltriDati Or e.ColumnIndex = NumColEnasarco Or e.ColumnIndex = NumColRitenuta _
        Or e.ColumnIndex = NumColPulsanteSu Or e.ColumnIndex = NumColPulsanteGiu Or e.ColumnIndex = 2 _
        Or e.ColumnIndex = 9 Or e.ColumnIndex = NumColCodiceMagazzino Or (e.RowIndex = -1 And e.ColumnIndex = 6) _
        Or (e.RowIndex = -1 And e.ColumnIndex = 7) Or (e.RowIndex = -1 And e.ColumnIndex = 8) Then
            Me.Cursor = Cursors.Hand
            Exit Sub
        End If

        ' This test has no row check, so the headers of the listed columns other than 6 to 8 also
        ' show the I-beam. Any column in neither list falls through to the default cursor.
        If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Or e.ColumnIndex = 3 Or e.ColumnIndex = 5 Or e.ColumnIndex = 4 _
        Or e.ColumnIndex = 6 Or e.ColumnIndex = 7 Or e.ColumnIndex = 8 Or e.ColumnIndex = NumColSeriale Or e.ColumnIndex = NumColNumeroLotto _
        Or e.ColumnIndex = NumColEvaso Then
            Me.Cursor = Cursors.IBeam
            Exit Sub
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Keys are routed by the column of Righe's current cell. Enter is marked Handled so it is
    ''' suppressed in the listed columns, and the dot is replaced by a comma in the numeric-style
    ''' columns. Every key that reaches the end of the handler sets CellaModificata.
    ''' </summary>
    Private Sub F_Documenti_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        If Righe.CurrentCell Is Nothing Then Exit Sub
        ' Character codes 8 (backspace) and 3 leave straight away, so they are neither handled nor
        ' counted as an edit through CellaModificata.
        If e.KeyChar = Chr(8) Or e.KeyChar = Chr(3) Then Exit Sub

        Select Case Righe.CurrentCell.ColumnIndex

            Case 0
                'Codice articolo.
                If e.KeyChar = Chr(13) Then e.Handled = True

            Case 1
                'Descrizione articolo.
                TimerColonnaDescrizione.Start()

            Case 2
                'No. di quantita.
                If e.KeyChar = Chr(13) Then e.Handled = True

            ' Changing e.KeyChar before the cell receives the key means the cell gets a comma
            ' where a dot was typed, in this column and in columns 4 to 8 and 19.
            Case 3
                'Unita' di misura.
                If e.KeyChar = Chr(13) Then e.Handled = True
                'Converte il punto in virgola.
                If e.KeyChar = "." Then e.KeyChar = ","

            Case 4
                'Prezzo unitario.
                If e.KeyChar = Chr(13) Then e.Handled = True
                'Converte il punto in virgola.
                If e.KeyChar = "." Then e.KeyChar = ","

            Case 5
                'Quantita' totale.
                If e.KeyChar = Chr(13) Then e.Handled = True
                'Converte il punto in virgola.
                If e.KeyChar = "." Then e.KeyChar = ","

            Case 6
                'Numero di riferimento.
                If e.KeyChar = Chr(13) Then e.Handled = True
                'Converte il punto in virgola.
                If e.KeyChar = "." Then e.KeyChar = ","

            Case 7
                'Tipo di riferimento.
                If e.KeyChar = Chr(13) Then e.Handled = True
                'Converte il punto in virgola.
                If e.KeyChar = "." Then e.KeyChar = ","

            Case 8
                'Descrizione libera.
                If e.KeyChar = Chr(13) Then e.Handled = True
                'Converte il punto in virgola.
                If e.KeyChar = "." Then e.KeyChar = ","

            ' Column 9 does nothing here, so Enter and the dot pass through to the cell unchanged.
            Case 9
                'Codice articolo usato come primo codice contatore.
            Case 19
                'Evaso su Documenti di Vendita.
                If e.KeyChar = Chr(13) Then e.Handled = True
                'Converte il punto in virgola.
                If e.KeyChar = "." Then e.KeyChar = ","
        End Select
        ' This is reached for every key except codes 8 and 3, including an Enter that was
        ' suppressed and keys typed in columns that have no Case.
        CellaModificata = True
    End Sub

End Class
