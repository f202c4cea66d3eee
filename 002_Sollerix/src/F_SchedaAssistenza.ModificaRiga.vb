' Handles edits to the service-sheet rows grid RigheAssistenza. When a row's code cell is
' committed, the code is checked against the other article rows. It is then tried as an article,
' next as a barcode mapped to an article, and last as a predefined text line from VDiciture. When
' quantity, price, discount or VAT-code cells change, the value is normalised, TotaleRiga
' recomputes the row's computed columns, and CalcolaTotali refreshes the document totals. Flags
' such as CliccatoF4, NonFareCellEndEdit and RimaniInCodice, plus the start-of-edit value in
' ValoreCellaRighe, are shared with other handlers of the form.
Imports ActiveReports6
Imports System.Threading
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Timers.Timer



Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid column that TotaleRiga fills with the row quantity on every priced recompute.
    ''' </summary>
    Public Const NumColScarica As Integer = 14
    ''' <summary>
    ''' Grid column that TotaleRiga fills with PrezzoNetto; column 16, between it and NumColIvato,
    ''' receives the difference of the two.
    ''' </summary>
    Public Const NumColImponibile As Integer = 15
    ''' <summary>
    ''' Grid column that TotaleRiga fills with the Imponibile variable; it is "0" when the row has
    ''' no VAT code.
    ''' </summary>
    Public Const NumColIvato As Integer = 17

    '
    ' Restituisce True se trova l' articolo nel documento cercato, false se non lo trova
    '
    Public Function TrovatoArticoloGiaInDocumento(ByVal CodiceArticolo As String, ByVal NumeroRiga As Integer) As Boolean
        ' The result stays False when the check is disabled or no other row matches; the row being
        ' edited (NumeroRiga) is always excluded so a row never matches itself.
        TrovatoArticoloGiaInDocumento = False
        ' When this flag is set, duplicates are never reported.
        If NonFareControlloEsistenzaArticoloRipetuto Then
            Exit Function
        End If
        ' First pass: compares the typed code, case-insensitively, with the code of every other
        ' row that has a non-empty code and NumColArticolo = 1. Text rows written by
        ' InserisciDicituraInRiga have 0 there, so they never count as duplicates.
        For X As Integer = 0 To RigheAssistenza.RowCount - 1
            If X <> NumeroRiga Then
                If RigheAssistenza.Rows(X).Cells(0).Value <> "" And RigheAssistenza.Rows(X).Cells(NumColArticolo).Value = 1 Then
                    If UCase(CodiceArticolo) = UCase(ConvertiInStringa(RigheAssistenza.Rows(X).Cells(0).Value)) Then
                        TrovatoArticoloGiaInDocumento = True
                        Exit For
                    End If
                End If
            End If
        Next
        ' Second pass, only if the first found nothing: the typed code is treated as a barcode and
        ' mapped to its associated article code. An unknown barcode maps to "", which never equals
        ' a non-empty row code. The lookup query runs once per qualifying row.
        If TrovatoArticoloGiaInDocumento = False Then
            For X As Integer = 0 To RigheAssistenza.RowCount - 1
                If X <> NumeroRiga Then
                    If RigheAssistenza.Rows(X).Cells(0).Value <> "" And RigheAssistenza.Rows(X).Cells(NumColArticolo).Value = 1 Then
                        If UCase(EsistenzaCodiceCodiceABarre(CodiceArticolo)) = UCase(ConvertiInStringa(RigheAssistenza.Rows(X).Cells(0).Value)) Then
                            TrovatoArticoloGiaInDocumento = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Returns the article code associated with a barcode in TabellaCodiciABarre, or "" when there
    ''' is no such barcode; only the first matching record is read.
    ''' </summary>
    Public Function EsistenzaCodiceCodiceABarre(ByVal CodiceArticolo As String) As String
        EsistenzaCodiceCodiceABarre = ""
        Using Comm As New OleDbCommand
        ' The SQL text is also stored in the shared g_Comando.
        g_Comando = "Select CodiceArticoloAssociato FROM TabellaCodiciABarre where CodiceABarre = ? "
        Comm.CommandText = g_Comando
        ' OleDb binds "?" placeholders by position, so the parameter name here is not used for
        ' matching.
        Comm.Parameters.AddWithValue("@CodiceABarre", ConvertiInStringa(CodiceArticolo))
        ' Runs on the shared ConnessioneDB, which must already be open when this is called.
        Comm.Connection = ConnessioneDB
        Using Rs As OleDb.OleDbDataReader = Comm.ExecuteReader
        If Rs.HasRows Then
            Rs.Read()
            EsistenzaCodiceCodiceABarre = Rs("CodiceArticoloAssociato")
        Else
            EsistenzaCodiceCodiceABarre = ""
        End If
        Rs.Close()
        End Using
        End Using
    End Function
    '
    ' Serve ad inserire una dicitura dopo aver digitato un determinato codice. Ad esempio { Vado ad inserire una dicitura personalizzata com' è composta} come una riga di descrizione
    '

    Public Sub InserisciDicituraInRiga(ByVal Codice As String, ByVal Riga As Integer)
        ' Any runtime error inside the scan is skipped and execution continues with the next
        ' statement, so CalcolaTotali still runs.
        On Error Resume Next
        ' VDiciture is read as a 1-based table of up to 100 entries: column 1 holds the code and
        ' column 2 the text. The scan stops at the first empty code, so entries after a gap are
        ' never reached.
        For W As Integer = 1 To 100
            If VDiciture(W, 1) <> "" Then
                If UCase(VDiciture(W, 1)) = UCase(ConvertiInStringa(Codice)) Then
                    ' On a case-insensitive match the row becomes a pure text line: the text goes
                    ' in column 1, and code, quantity, price, discount, VAT and total cells are
                    ' cleared. With column 8 empty, a later TotaleRiga takes its zero branch for
                    ' this row.
                    RigheAssistenza.Rows(Riga).Cells(0).Value = ""
                    RigheAssistenza.Rows(Riga).Cells(1).Value = VDiciture(W, 2)
                    RigheAssistenza.Rows(Riga).Cells(2).Value = ""
                    RigheAssistenza.Rows(Riga).Cells(3).Value = ""
                    RigheAssistenza.Rows(Riga).Cells(8).Value = ""
                    RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                    RigheAssistenza.Rows(Riga).Cells(6).Value = ""
                    RigheAssistenza.Rows(Riga).Cells(7).Value = ""
                    RigheAssistenza.Rows(Riga).Cells(9).Value = ""
                    ' A value of 0 removes the row from the duplicate check in
                    ' TrovatoArticoloGiaInDocumento.
                    RigheAssistenza.Rows(Riga).Cells(NumColArticolo).Value = 0

                    Exit For
                End If
            Else
                Exit For
            End If
        Next
        ' Totals are recalculated whether or not a matching text entry was found.
        CalcolaTotali()
        On Error GoTo 0
    End Sub
    '
    ' Calcola il totale dell' imponibile di un singolo articolo dopo che è stato digitata
    '
    Public Function TotaleRiga(ByVal NumeroRiga As Integer) As Double
        Dim Imponibile As Double
        Dim TotaleNonScontato As Double
        Dim PrezzoNetto As Double

        Dim TotaleNetto As Double
        Dim Prezzo As Double
        Dim Sconto As Double
        Dim AliquotaIva As Double
        Dim Quantita As Double


        TotaleNonScontato = 0
        Quantita = ConvertiInNumero(RigheAssistenza.Rows(NumeroRiga).Cells(3).Value)
        Prezzo = ConvertiInNumero(RigheAssistenza.Rows(NumeroRiga).Cells(4).Value)
        Sconto = ConvertiInNumero(RigheAssistenza.Rows(NumeroRiga).Cells(6).Value)
        Dim ScontoPiuToString As Double = ConvertiInNumero(RigheAssistenza.Rows(NumeroRiga).Cells(7).Value)

        ' Despite the variable name, this is the VAT code taken from column 8, and it is used to
        ' look up the rate.
        Dim ScontoPiu As String = RigheAssistenza.Rows(NumeroRiga).Cells(8).FormattedValue

        ' A row without a VAT code gets "0" in columns 15, 16 and 17. It returns 0 because
        ' TotaleNetto was never assigned, and NumColScarica is left as it was.
        If RigheAssistenza.Rows(NumeroRiga).Cells(8).FormattedValue = "" Then
            RigheAssistenza.Rows(NumeroRiga).Cells(NumColImponibile).Value = "0"
            RigheAssistenza.Rows(NumeroRiga).Cells(NumColIvato).Value = "0"
            RigheAssistenza.Rows(NumeroRiga).Cells(16).Value = "0"
        Else

            AliquotaIva = TrovaValoreCodiceIva(ScontoPiu)

            ' Example: price 12.50 and quantity 4 give 50, which CalcolaSconto reduces by the two
            ' discount percentages.
            TotaleNonScontato = Prezzo * Quantita
            TotaleNetto = CalcolaSconto(TotaleNonScontato, Sconto, ScontoPiuToString)


            ' The IvaInclusa checkbox picks which value is computed first. Either way the
            ' intermediate amount is rounded to g_DecimaliValuta decimals by FormatNumber before
            ' AggiungiIva or SottraiIva is applied.
            If IvaInclusa.Checked = False Then ' Calcola dall' Imponibile lo Scontato Ivato
                PrezzoNetto = CalcolaSconto(Prezzo * Quantita, Sconto, ScontoPiuToString)
                Imponibile = AggiungiIva(FormatNumber(PrezzoNetto, g_DecimaliValuta), AliquotaIva)
            Else ' Calcola prima lo Scontato NON IVATO e poi l' Imponibile
                Imponibile = FormatNumber(CalcolaSconto(Prezzo * Quantita, Sconto, ScontoPiuToString), g_DecimaliValuta)
                PrezzoNetto = SottraiIva(FormatNumber(Imponibile, g_DecimaliValuta), AliquotaIva)
            End If
            RigheAssistenza.Rows(NumeroRiga).Cells(NumColImponibile).Value = PrezzoNetto
            RigheAssistenza.Rows(NumeroRiga).Cells(NumColIvato).Value = Imponibile
            ' Column 16 is the difference of the two stored amounts: for example, 61 in
            ' NumColIvato and 50 in NumColImponibile give 11.
            RigheAssistenza.Rows(NumeroRiga).Cells(16).Value = (Imponibile - PrezzoNetto)
            RigheAssistenza.Rows(NumeroRiga).Cells(NumColScarica).Value = ""
            RigheAssistenza.Rows(NumeroRiga).Cells(NumColScarica).Value = Quantita

        End If
        Return TotaleNetto
    End Function


    Private Sub RigheAssistenza_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RigheAssistenza.CellEndEdit
        Dim NumCellePerTextLenght As Integer = 0
        Dim CodABarre As String = ""

        ' Both flags are one-shot: they suppress a single end-edit pass and are cleared here, so
        ' the next edit is processed normally.
        If CliccatoF4 = True Or EscCliccatoInMagazzinoNonEseguireCellEndEdit = True Then
            CliccatoF4 = False
            EscCliccatoInMagazzinoNonEseguireCellEndEdit = False
            Exit Sub
        End If

        ' Errors in the code-column block are skipped statement by statement, so the
        ' NonFareCellEndEdit resets below still run after a failure.
        On Error Resume Next
        ' For the code column, the text limit applied at the end of the handler is 30 characters.
        If e.ColumnIndex = 0 Then ' Codice
            NumCellePerTextLenght = 30
            If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(0).Value <> "" Then
                ' Work is done only when the code differs from ValoreCellaRighe or CellaModificata
                ' is set; re-confirming an unchanged code does nothing.
                If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(0).FormattedValue Or CellaModificata = True Then

                    ' Questa funzione deve controllare solamente i Codici di Magazzino non i codici dele Descrzioni e dei Commenti
                    If TrovatoArticoloGiaInDocumento(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(0).Value, RigheAssistenza.CurrentRow.Index) = False Then

                        ' NonFareCellEndEdit stays True while the row is being filled by
                        ' InserisciArticoloInRiga and is cleared afterwards.
                        NonFareCellEndEdit = True
                        ' Resolution order: first the typed text as an article code. If that
                        ' insert reports False, the text is tried as a barcode, and the code cell
                        ' is replaced with the associated article code before inserting again.
                        ' Otherwise the text is tried as a predefined text line.
                        If InserisciArticoloInRiga(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheAssistenza.CurrentRow.Index, TrovaDatiArticolo(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia")) = False Then
                            If (EsistenzaCodiceCodiceABarre(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(0).Value)) <> "" Then
                                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(0).Value = EsistenzaCodiceCodiceABarre(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(0).Value)
                                InserisciArticoloInRiga(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheAssistenza.CurrentRow.Index, TrovaDatiArticolo(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia"))
                                ' TimerColonnaQta is started after every successful article
                                ' insert; the text-line path does not start it.
                                TimerColonnaQta.Start()
                            Else
                                InserisciDicituraInRiga(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheAssistenza.CurrentRow.Index)
                            End If
                        Else
                            TimerColonnaQta.Start()
                        End If
                        NonFareCellEndEdit = False
                    Else
                        ' For a code that is already present, the user must confirm. "Yes" runs
                        ' the same resolution order, with the barcode lookup done once and kept in
                        ' CodABarre.
                        If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            NonFareCellEndEdit = True
                            If InserisciArticoloInRiga(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheAssistenza.CurrentRow.Index, TrovaDatiArticolo(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia")) = False Then
                                CodABarre = EsistenzaCodiceCodiceABarre(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(0).Value)
                                If CodABarre <> "" Then
                                    RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(0).Value = CodABarre
                                    InserisciArticoloInRiga(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheAssistenza.CurrentRow.Index, TrovaDatiArticolo(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia"))
                                    TimerColonnaQta.Start()
                                Else
                                    InserisciDicituraInRiga(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheAssistenza.CurrentRow.Index)
                                End If
                            Else
                                TimerColonnaQta.Start()
                            End If
                            NonFareCellEndEdit = False
                        Else
                            ' On "No" nothing is inserted; RimaniInCodice is set and
                            ' TimerColonnaQta is still started.
                            RimaniInCodice = True
                            TimerColonnaQta.Start()
                        End If
                    End If

                End If
            End If
        End If

        ' From here on, errors are no longer suppressed.
        On Error GoTo 0

        If e.ColumnIndex = 2 Then

        End If
        If e.ColumnIndex = 3 Then ' Quantita
            ' Quantity is reformatted to g_DecimaliQta decimals, and a zero quantity becomes an
            ' empty cell.
            If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(3).FormattedValue Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = FormatNumber(ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value), g_DecimaliQta)
                If ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then
                    RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                End If
                ' The length limit here is 15 characters, applied by the truncation at the end of
                ' this handler.
                NumCellePerTextLenght = 15
                ' The row total goes into column 9 and is blanked when it is zero.
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value) = 0 Then
                    RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = ""
                End If
                ' This second comparison uses the reformatted text. With g_DecimaliQta at 2,
                ' ValoreCellaRighe "2.00" and a typed "2" pass the first check, become "2.00", and
                ' then skip CalcolaTotali, even though the row itself was recomputed.
                If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(3).FormattedValue Then
                    CalcolaTotali()
                End If
            End If
        End If
        ' Column 5 holds the discount as free text. When its numeric value is above zero, the text
        ' is cleaned and the percentage derived from it is stored in column 6, which is the value
        ' TotaleRiga uses. Otherwise both cells are cleared.
        If e.ColumnIndex = 5 Then ' Sconto2
            If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(5).FormattedValue Then
                If ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue) > 0 Then
                    RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = PulisciStringaCampoScontoTEXT(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue)
                    If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue <> "" Then
                        RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(6).Value = CalcolaValorePercentualeDaTesto(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue)
                    End If
                Else
                    RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                    RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(6).Value = ""
                End If
                NumCellePerTextLenght = 15
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value) = 0 Then
                    RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = ""
                End If
                If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(5).FormattedValue Then
                    CalcolaTotali()
                End If
            End If
        End If
        ' Price follows the same steps as quantity, but uses g_DecimaliPrezzo decimals.
        If e.ColumnIndex = 4 Then ' Prezzo
            If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(4).FormattedValue Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = FormatNumber(ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value), g_DecimaliPrezzo)
                If ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then
                    RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                End If
                NumCellePerTextLenght = 15
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value) = 0 Then
                    RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = ""
                End If
                If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(4).FormattedValue Then
                    CalcolaTotali()
                End If
            End If
        End If
        ' Unlike the columns above, this discount is normalised even when unchanged. It is
        ' formatted with at most two decimals ("12.50" becomes "12.5"), blanked at zero and capped
        ' at "100". Its text limit is 5 characters, which "100" and "12.35" both fit.
        If e.ColumnIndex = 6 Then ' Sconto1
            RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = Format(ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue), "0.##")
            If ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
            If ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value) > 100 Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = "100"
            End If
            NumCellePerTextLenght = 5
            RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
            If CDbl(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value) = 0 Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = ""
            End If
            If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(6).FormattedValue Then
                CalcolaTotali()
            End If
        End If
        ' The second discount, passed to TotaleRiga from column 7, follows exactly the same rules
        ' as column 6.
        If e.ColumnIndex = 7 Then ' ScontoPiu1
            RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = Format(ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue), "0.##")
            If ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
            If ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value) > 100 Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = "100"
            End If
            NumCellePerTextLenght = 5
            RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
            If CDbl(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value) = 0 Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = ""
            End If
            If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(7).FormattedValue Then
                CalcolaTotali()
            End If
        End If
        ' A VAT-code change only recomputes the row. The comparison here uses Value rather than
        ' FormattedValue, and no length limit is applied because NumCellePerTextLenght stays 0.
        If e.ColumnIndex = 8 Then ' Iva
            RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
            If CDbl(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value) = 0 Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(9).Value = ""
            End If
            If ValoreCellaRighe <> RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(8).Value Then
                CalcolaTotali()
            End If
        End If
        InfoRighe.Text = ""
        On Error Resume Next
        ' Only columns that set a limit above are truncated, keeping the first N characters: for
        ' example, an 18-character quantity is cut to 15.
        If NumCellePerTextLenght <> 0 Then
            If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue.Length >= NumCellePerTextLenght Then
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = Mid(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue, 1, NumCellePerTextLenght)
            End If
        End If
        On Error GoTo 0

        ' Turns off KeyPreview, so the form no longer sees key events before the focused control.
        KeyPreview = False
    End Sub

End Class
