' Validates and maintains a document on the F_Documenti form and its agent commission. Before
' saving, it checks that the document number is unused in the document's year, both for its own
' type and for its numbering group, and that the date fits the number order. It also checks that
' at least one document type is active. It fills the paired agent code and name combos and writes
' agent commission rates into column 5 of the Righe grid. From those rates it inserts or updates
' the document's row in TabellaMovimentiAgenti. All queries share ConnessioneDB and the form-wide
' g_Comando string, and the field handlers set Modificato whenever the user edits the document.
Imports System.Drawing.Printing
Imports System.Math
Imports System.ComponentModel.TypeConverter
Imports System.Data.OleDb

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks


Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

#Region "Funzione che controlla se è già presente un documento con lo stesso numero documento nell'esercizio (devo controllare se in un tipo di documento diverso ho stesso gruppo numerazione)"

    ''' <summary>
    ''' Returns True when the number is already taken by another document, after showing a message.
    ''' The first query looks for the same type, year and number. The second query runs only if no
    ''' clash was found and a numbering group is set, and it checks every type in that group.
    ''' DataDocumento.Text must hold a valid date, because DateValue is applied to it.
    ''' NumeroDocumento goes through Val, so "15b" is searched as 15.
    ''' </summary>
    Public Function EsistenzaNumeroDocumento() As Boolean

        Dim Comm As New OleDbCommand
        Dim Trovato As Boolean = False
        Dim myReader As OleDbDataReader
        Dim myReader1 As OleDbDataReader


        ' The year is taken from the typed date, so numbers repeat freely across years. Only rows
        ' in the same year clash.
        g_Comando = "Select Indice FROM TabellaDocumenti WHERE TabellaDocumenti.CodiceDocumento = '" _
        + ConvertiInStringa(CodiceDocumento.Text) + "' and year(datadocumento) = " + CStr(DateAndTime.Year(DateAndTime.DateValue(DataDocumento.Text))) + " and TabellaDocumenti.numerodocumento = " + CStr(Val(NumeroDocumento.Text)) + ""

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        myReader = Comm.ExecuteReader()

        If myReader.HasRows = True Then

            myReader.Read()

            ' A row whose Indice equals the form's own Indice is the document being edited, so
            ' re-saving number 15 on its own record is not a clash. Only the first returned row is
            ' compared.
            If myReader("Indice") <> Val(Indice.Text) Then

                Trovato = True

                MsgBox("Attenzione il numero documento immesso esiste già, impossibile memorizzare!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

            End If

        End If

        myReader.Close()


        ' An empty group has no cross-type numbering to check, and a clash already found makes the
        ' second query pointless.
        If Trovato = True Or GruppoNumerazione.Text = "" Then

        Else

            ' The LEFT JOIN on TabellaTipiDiDocumenti lets the query match any document whose type
            ' belongs to the same Gruppo. An invoice and another document type sharing a group
            ' therefore also share one number sequence.
            g_Comando = " select TabellaDocumenti.Indice from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento " _
            + " where TabellaTipiDiDocumenti.Gruppo = '" + ConvertiInStringa(GruppoNumerazione.Text) + "' and year(TabellaDocumenti.datadocumento) = " + CStr(DateAndTime.Year(DateAndTime.DateValue(DataDocumento.Text))) + " and TabellaDocumenti.numerodocumento = " + CStr(Val(NumeroDocumento.Text)) + ""

            Comm.CommandText = g_Comando
            Comm.Connection = ConnessioneDB

            myReader1 = Comm.ExecuteReader()

            If myReader1.HasRows = True Then

                myReader1.Read()

                If myReader1("Indice") <> Val(Indice.Text) Then


                    MsgBox("Attenzione il numero documento immesso esiste già, ed è stato utilizzato per un documento che segue la stessa numerazione, impossibile memorizzare!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

                    Trovato = True

                End If

            End If

            myReader1.Close()

        End If

        Return Trovato


    End Function

#End Region

#Region "Funzione che controlla se ho inserito un documento con data inferiore ad un documento precedente o superiore ad uno successivo, prima controllo se dello stesso tipo, poi controllo se gruppo numerazione"

    ''' <summary>
    ''' Returns True, after a message, when another document in the same year breaks the rule that a
    ''' higher number never carries an earlier date. The search covers the same type when
    ''' GruppoNumerazione is empty, or the whole numbering group otherwise. For example, saving
    ''' number 10 dated the 5th clashes with number 8 dated the 10th of the same month, because that
    ''' row has a later date and a lower number.
    ''' </summary>
    Public Function EsistenzaDataDocumentoAntecedente() As Boolean

        Dim Comm As New OleDbCommand
        Dim Trovato As Boolean = False

        Dim myReader, myReader1 As OleDbDataReader

        If GruppoNumerazione.Text = "" Then

            ' The two OR branches find a later-dated document with a smaller number and an
            ' earlier-dated document with a larger number. Documents on the same date never match
            ' either branch, whatever their numbers.
            g_Comando = " Select Indice FROM TabellaDocumenti WHERE TabellaDocumenti.CodiceDocumento = '" + ConvertiInStringa(CodiceDocumento.Text) + "' and Year(TabellaDocumenti.datadocumento) = " + CStr(DateAndTime.Year(DateAndTime.DateValue(DataDocumento.Text))) _
            + "  and ((TabellaDocumenti.datadocumento > datevalue('" + CStr(DateAndTime.DateValue(DataDocumento.Text)) + "') and TabellaDocumenti.numerodocumento < " + CStr(Val(NumeroDocumento.Text)) + ")  " _
            + "or (TabellaDocumenti.datadocumento < datevalue('" + CStr(DateAndTime.DateValue(DataDocumento.Text)) + "') and TabellaDocumenti.numerodocumento > " + CStr(Val(NumeroDocumento.Text)) + "))"

            ' When the archive is in the cloud, the query text is passed through
            ' TraduciQueryPerSQL before it runs. This check does so in both branches, while
            ' EsistenzaNumeroDocumento does not.
            If g_ArchivioinCloud = True Then
                g_Comando = TraduciQueryPerSQL(g_Comando)
            End If


            Comm.CommandText = g_Comando
            Comm.Connection = ConnessioneDB

            myReader = Comm.ExecuteReader()

            If myReader.HasRows = True Then

                myReader.Read()

                ' As in the number check, a match on the document's own Indice is ignored, and
                ' only the first returned row is examined.
                If myReader("Indice") <> Val(Indice.Text) Then

                    Trovato = True

                    MsgBox("Attenzione, ci sono incongruenze nella data del documento (non può essere inferiore a quella di un documento precedente o maggiore di quella di un documento successivo), impossibile memorizzare!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

                End If

            End If

            myReader.Close()

        Else


            g_Comando = " select TabellaDocumenti.Indice from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento " _
            + " where TabellaTipiDiDocumenti.Gruppo = '" + ConvertiInStringa(GruppoNumerazione.Text) + "' and Year(TabellaDocumenti.datadocumento) = " + CStr(DateAndTime.Year(DateAndTime.DateValue(DataDocumento.Text))) + "  and ((TabellaDocumenti.datadocumento > datevalue('" _
            + CStr(DateAndTime.DateValue(DataDocumento.Text)) + "') and TabellaDocumenti.numerodocumento < " + CStr(Val(NumeroDocumento.Text)) + ")  " _
            + "or (TabellaDocumenti.datadocumento < datevalue('" + CStr(DateAndTime.DateValue(DataDocumento.Text)) + "') and TabellaDocumenti.numerodocumento > " + CStr(Val(NumeroDocumento.Text)) + " )) "

            If g_ArchivioinCloud = True Then
                g_Comando = TraduciQueryPerSQL(g_Comando)
            End If

            Comm.CommandText = g_Comando
            Comm.Connection = ConnessioneDB

            myReader1 = Comm.ExecuteReader()

            If myReader1.HasRows = True Then

                myReader1.Read()

                If myReader1("Indice") <> Val(Indice.Text) Then


                    Trovato = True

                    MsgBox("Attenzione, ci sono incongruenze nella data del documento (non può essere inferiore a quella di un documento precedente o maggiore di quella di un documento successivo), impossibile memorizzare!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

                End If

            End If

            myReader1.Close()

        End If


        Return Trovato

    End Function

#End Region

#Region "Funzione che controlla se ho inserito almeno un tipo documento configurato"

    ''' <summary>
    ''' Returns True as soon as TabellaTipiDiDocumenti has any row with Attivo = 1. No row data is
    ''' read.
    ''' </summary>
    Public Function ControllaEsistenzaDocumentiConfigurati() As Boolean

        Dim Comm As OleDbCommand
        Dim EsistenzaDocumenti As Boolean = False

        Comm = New OleDbCommand

        g_Comando = "Select Indice FROM TabellaTipiDiDocumenti where Attivo = 1 "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Dim myReader As OleDbDataReader

        myReader = Comm.ExecuteReader()

        If myReader.HasRows = True Then
            EsistenzaDocumenti = True

        End If

        myReader.Close()

        Return EsistenzaDocumenti

    End Function

#End Region

    ''' <summary>
    ''' CaricaAgenti fills both combos in the same order, so equal indexes pair a code with its
    ''' name. Choosing a name selects the matching code, resizes the grid and reloads the agent's
    ''' rates, and the document is marked modified.
    ''' </summary>
    Private Sub Agente_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Agente.SelectedIndexChanged

        CodiceAgente.SelectedIndex = Agente.SelectedIndex

        DimensionaGrigliaRighe()
        CaricaDatiAgente()

        Modificato = True


    End Sub

    ''' <summary>
    ''' Setting Agente.SelectedIndex raises Agente's handler, which sets this combo back to the
    ''' index it already holds, so no further event follows. Picking by code therefore runs the same
    ''' reload as picking by name.
    ''' </summary>
    Private Sub CodiceAgente_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAgente.SelectedIndexChanged


        Agente.SelectedIndex = CodiceAgente.SelectedIndex


    End Sub

#Region "Procedure che caricano le combobox Agenti"

    ''' <summary>
    ''' Rebuilds both agent combos from the active agents, ordered by name. On Error Resume Next
    ''' lets a database failure leave the combos partly filled without raising an error.
    ''' </summary>
    Public Sub CaricaAgenti()

        On Error Resume Next

        Dim Comm As New OleDbCommand
        Dim myReader As OleDbDataReader

        Dim DescrizioneLunga As String

        ' The displayed text of each combo is saved before Items.Clear and put back afterwards.
        ' This way the current document's agent still shows while the list is reloaded.
        DescrizioneLunga = Agente.Text

        Agente.Text = ""
        Agente.Items.Clear()

        Agente.Text = DescrizioneLunga
        DescrizioneLunga = CodiceAgente.Text

        CodiceAgente.Text = ""
        CodiceAgente.Items.Clear()

        CodiceAgente.Text = DescrizioneLunga


        ' A blank entry goes first in both lists, so index 0 means "no agent" and the indexes of
        ' the two combos stay aligned.
        CodiceAgente.Items.Add("")
        Agente.Items.Add("")

        g_Comando = "Select Codice, Agente FROM TabellaAgenti WHERE Attivo = 1 ORDER BY Agente "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        myReader = Comm.ExecuteReader()
        If myReader Is Nothing Then Exit Sub

        If myReader.HasRows = True Then

            Do While myReader.Read()

                CodiceAgente.Items.Add(myReader("Codice"))
                Agente.Items.Add(myReader("Agente"))

            Loop

        End If

        myReader.Close()

        On Error GoTo 0

        Exit Sub

    End Sub

#End Region

#Region "Procedura che carica il codice e la descrizione dell'agente"

    ''' <summary>
    ''' Refreshes the agent's commission rate label, the per-group flag and the rate type. When the
    ''' document is not being loaded, it also applies the rate to the grid lines or clears it from
    ''' them. Only TipoPercentualeAgente is refreshed while CaricamentoDocumentoInCorso is set, so a
    ''' loaded document keeps its stored line rates.
    ''' </summary>
    Public Sub CaricaDatiAgente()


        Me.Cursor = Cursors.WaitCursor

        TipoPercentualeAgente.Text = ""

        If CaricamentoDocumentoInCorso = False Then


            If CodiceAgente.Text <> "" Then

                ' The label holds the rate in the form "(5 %)".
                ' InserisciPercentualeProvvigioneInRighe and the commission calculations read the
                ' rate back from this text.
                PercentualeProvvigioneAgente.Text = "(" + CStr(TrovaPercentualeAgente(CodiceAgente.Text)) + " %)"
                EsistenzaProvvigioniPerGruppo.Checked = ControllaEsistenzaProvvigioniPerGruppo(CodiceAgente.Text)

            Else

                PercentualeProvvigioneAgente.Visible = False
                PercentualeProvvigioneAgente.Text = ""
                EsistenzaProvvigioniPerGruppo.Checked = False

            End If

            ' During a document transformation nothing is asked or changed here. During a
            ' grouping, the rates are applied below without asking.
            If CliccatoTrasformaDocumentoIn = False And g_RaggruppamentoDocumentiInCorso = False Then

                ' The user is asked only if an agent is chosen and the grid has more than its last
                ' row. Otherwise column 5 is cleared. If the user answers No, the lines keep
                ' whatever rates they already had.
                If CodiceAgente.Text <> "" And Righe.RowCount > 1 Then

                    If MsgBox("Impostare le percentuali di provvigione dell'agente """ + Agente.Text + """ alle righe del documento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton1) = MsgBoxResult.Yes Then

                        Call InserisciPercentualeProvvigioneInRighe()

                    End If

                Else

                    Call RimuoviPercentualeProvvigioneInRighe()


                End If

            End If


            If g_RaggruppamentoDocumentiInCorso = True Then

                Call InserisciPercentualeProvvigioneInRighe()

            End If


        End If

        If CodiceAgente.Text <> "" Then

            TipoPercentualeAgente.Text = TrovaTipoPercentualeAgente(CodiceAgente.Text)

        Else

            TipoPercentualeAgente.Text = ""

        End If

        Me.Cursor = Cursors.Default


    End Sub

#End Region

#Region "Procedura che inserisce la percentuale provvigione nella quinta colonna della maschera"

    ''' <summary>
    ''' Writes the commission rate into column 5 of each line, except the grid's last row. A line is
    ''' set only when the agent rate and the values in columns 3 and 4 are all non-zero, and other
    ''' lines keep their current value. In per-group mode, a positive group rate wins over the agent
    ''' rate: agent 5 and group 8 gives 8, while group 0 gives 5.
    ''' </summary>
    Public Sub InserisciPercentualeProvvigioneInRighe()


        Me.Cursor = Cursors.WaitCursor

        Dim i As Integer
        Dim PercentualeDaApplicare As Double

        PercentualeDaApplicare = 0

        If EsistenzaProvvigioniPerGruppo.Checked = False Then

            ' (RowCount - 3) + 1 equals RowCount - 2, so the loop stops before the last grid row.
            ' Every loop over Righe in this file uses the same bound.
            For i = 0 To ((Righe.RowCount - 3) + 1)

                If ConvertiInNumero(PercentualeProvvigioneAgente.Text) <> 0 And ConvertiInNumero(Righe.Rows(i).Cells(3).FormattedValue) <> 0 And ConvertiInNumero(Righe.Rows(i).Cells(4).FormattedValue) <> 0 Then

                    Righe.Rows(i).Cells(5).Value = ConvertiInNumero(PercentualeProvvigioneAgente.Text)

                End If

            Next


        Else

            For i = 0 To ((Righe.RowCount - 3) + 1)

                If ConvertiInNumero(PercentualeProvvigioneAgente.Text) <> 0 And ConvertiInNumero(Righe.Rows(i).Cells(3).FormattedValue) <> 0 And ConvertiInNumero(Righe.Rows(i).Cells(4).FormattedValue) <> 0 Then


                    ' The group rate is looked up by the agent code and the trimmed value of
                    ' column 0 of the line.
                    PercentualeDaApplicare = TrovaPercentualeAgenteGruppo(CodiceAgente.Text, Trim(Righe.Rows(i).Cells(0).FormattedValue))


                    If PercentualeDaApplicare > 0 Then

                        Righe.Rows(i).Cells(5).Value = PercentualeDaApplicare

                    Else

                        Righe.Rows(i).Cells(5).Value = ConvertiInNumero(PercentualeProvvigioneAgente.Text)

                    End If

                End If


            Next


        End If

        Me.Cursor = Cursors.Default

    End Sub

#End Region


#Region "Procedura che rimuove la percentuale provvigione nella quinta colonna della maschera"

    ''' <summary>
    ''' Blanks column 5 on every line except the last grid row. It runs when the agent is removed or
    ''' the grid holds only that row.
    ''' </summary>
    Public Sub RimuoviPercentualeProvvigioneInRighe()

        Dim i As Integer

        For i = 0 To ((Righe.RowCount - 3) + 1)

            Righe.Rows(i).Cells(5).Value = ""

        Next

    End Sub

#End Region

#Region "Procedura che inserisce il movimento provvigione in tabella TabellaMovimentiAgenti"

    ''' <summary>
    ''' Rebuilds the document's commission row in TabellaMovimentiAgenti. It does nothing if the
    ''' movement already exists and is paid. Otherwise it deletes any rows for this Indice and, when
    ''' an agent is set, inserts one fresh row. The delete runs even with no agent, so clearing the
    ''' agent drops the movement.
    ''' </summary>
    Public Sub InserisciMovimentoInTabellaMovimentiAgenti()

        Dim Comm, Comm1 As New OleDbCommand
        Dim i As Integer
        Dim Percprovvigione As Double
        Dim Provvigione As Double = 0
        Dim ProvvigioneDaPagare As Double = 0
        Dim Imponibile As Double = 0
        Dim TotaleImponibile As Double = 0

        If MovimentoProvvigioneAgenteEsistenteEPagato(CLng(Val(Indice.Text))) = True Then

            Exit Sub

        End If


        g_Comando = "DELETE from TabellaMovimentiAgenti where IndiceDocumento = " + CStr(Val(Indice.Text)) + " "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Comm.ExecuteNonQuery()

        Comm.Dispose()

        Provvigione = 0
        TotaleImponibile = 0

        If CodiceAgente.Text <> "" Then

            If ModelloX.Checked = False Then

                ' Without IVA included, each line's PrezzoTotale is both its taxable amount and
                ' its commission base. For example, lines of 200 at 5% and 50 at 10% give 10 + 5 =
                ' 15, on a TotaleImponibile of 250.
                For i = 0 To ((Righe.RowCount - 3) + 1)

                    Percprovvigione = ConvertiInNumero(Righe.Rows(i).Cells(5).FormattedValue)

                    If IvaInclusa.Checked = False Then

                        Imponibile = ConvertiInNumero(Righe.Rows(i).Cells(NumColPrezzoTotale).FormattedValue)

                        TotaleImponibile = TotaleImponibile + Imponibile
                        Provvigione = Provvigione + (Imponibile / 100) * Percprovvigione


                    Else

                        ' With IVA included, the Imponibile column is used instead. The line
                        ' amount and the running commission are rounded to g_DecimaliValuta at
                        ' each step, so with 2 decimals 33.333 is accumulated as 33.33.
                        Imponibile = FormatNumber(ConvertiInNumero((Righe.Rows(i).Cells(NumColImponibile).FormattedValue)), g_DecimaliValuta)

                        TotaleImponibile = TotaleImponibile + Imponibile
                        Provvigione = FormatNumber(Provvigione + (Imponibile / 100) * Percprovvigione, g_DecimaliValuta)


                    End If

                Next

            Else

                ' In the ModelloX layout there are no per-line rates. The base is the document's
                ' taxable total less the collection expenses, and it is multiplied by the single
                ' agent rate.
                TotaleImponibile = CalcolaTotaleImponibileOFT() - ConvertiInNumero(ImportoSpeseIncasso.Text)
                Provvigione = (TotaleImponibile / 100 * ConvertiInNumeroPerDB(PercentualeProvvigioneAgente.Text))

            End If


            ' ProvvigioneDaPagare becomes ProvvigioneMaturata. For "Su fatturato", the whole
            ' commission accrues at once. For "Al saldo del documento", it accrues only when the
            ' payment code marks the document as paid. Any other rate type leaves the method
            ' before inserting, with the old rows already deleted.
            If TipoPercentualeAgente.Text = "Su fatturato" Then

                ProvvigioneDaPagare = Provvigione

            ElseIf TipoPercentualeAgente.Text = "Al saldo del documento" Then

                If PagamentoImpostaDocumentoComePagato(CodicePagamento.Text) = True Then

                    ProvvigioneDaPagare = Provvigione

                Else

                    ProvvigioneDaPagare = 0

                End If

            Else

                Exit Sub

            End If


            ' When CreaDebito is checked and DaTerzi is not, the commission is stored negated. The
            ' accrued amount is negated only for "Su fatturato", so for "Al saldo" it keeps its
            ' sign.
            If CreaDebito.Checked = True And DaTerzi.Checked = False Then

                If TipoPercentualeAgente.Text = "Su fatturato" Then

                    ProvvigioneDaPagare = ProvvigioneDaPagare * -1

                End If

                Provvigione = Provvigione * -1

            End If


            g_Comando = "INSERT INTO TabellaMovimentiAgenti (" _
                                     + "CodiceAgente, Agente, DescrizioneLungaAgente, IndiceDocumento, CodiceDocumento, TipoDocumento, " _
                                     + " NumeroDocumento, SerieDocumento, DataDocumento, DescrizioneLungaDocumento, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, DescrizioneLungaCliente, Indirizzo, Cap, Comune, Provincia, " _
                                     + " BaseDiCalcolo, Provvigione, ProvvigioneMaturata, ProvvigionePagata) "

            g_Comando = g_Comando + "VALUES ("

            g_Comando = g_Comando + "'" + ConvertiInStringa(CodiceAgente.Text) + "', " _
                                     + "'" + ConvertiInStringa(Agente.Text) + "', " _
                                     + "'" + ConvertiInStringa(CodiceAgente.Text) + " - " + ConvertiInStringa(Agente.Text) + "', " _
                                     + "" + CStr(Val(Indice.Text)) + ", " _
                                     + "'" + ConvertiInStringa(CodiceDocumento.Text) + "', " _
                                     + "'" + ConvertiInStringa(TipoDocumento.Text) + "', " _
                                     + "" + CStr(Val(NumeroDocumento.Text)) + ", " _
                                     + "'" + ConvertiInStringa(SerieDocumento.Text) + "', " _
                                     + "'" + CStr(DateAndTime.DateValue(DataDocumento.Text)) + "', " _
                                     + "'" + ConvertiInStringa(CodiceDocumento.Text) + " - " + ConvertiInStringa(TipoDocumento.Text) + " N°" + CStr(Val(NumeroDocumento.Text)) + ConvertiInStringa(SerieDocumento.Text) + " del " + CStr(DateAndTime.DateValue(DataDocumento.Text)) + "', " _
                                     + "" + CStr(Val(IndiceAnagrafica.Text)) + ", "

            ' With no linked customer record (Indice 0 or empty), the seven customer columns get
            ' empty strings. This keeps the VALUES list aligned with the column list.
            If Val(IndiceAnagrafica.Text) > 0 Then

                g_Comando = g_Comando + "'" + ConvertiInStringa(CodiceAnagrafica.Text) + "', " _
                                      + "'" + ConvertiInStringa(RagioneSociale.Text) + "', " _
                                      + "'" + ConvertiInStringa(CodiceAnagrafica.Text) + " - " + ConvertiInStringa(RagioneSociale.Text) + "', " _
                                      + "'" + ConvertiInStringa(Indirizzo.Text) + "', " _
                                      + "'" + ConvertiInStringa(Cap.Text) + "', " _
                                      + "'" + ConvertiInStringa(Comune.Text) + "', " _
                                      + "'" + ConvertiInStringa(Provincia.Text) + "', "


            Else

                g_Comando = g_Comando + "'', " _
                                      + "'', " _
                                      + "'', " _
                                      + "'', " _
                                      + "'', " _
                                      + "'', " _
                                      + "'', "


            End If

            ' Str always writes a period as the decimal separator, whatever the regional settings.
            ' This keeps the numbers valid in the SQL text.
            g_Comando = g_Comando + "" + Str(TotaleImponibile) + ", " _
                                  + "" + Str(Provvigione) + ", "


            ' An accrued amount of zero is stored as null rather than 0. ProvvigionePagata always
            ' starts at 0.
            If ProvvigioneDaPagare = 0 Then

                g_Comando = g_Comando + "null, "


            Else

                g_Comando = g_Comando + "" + Str(ProvvigioneDaPagare) + ", "

            End If


            g_Comando = g_Comando + "0 "


            g_Comando = g_Comando + ") "


            Comm1.CommandText = g_Comando
            Comm1.Connection = ConnessioneDB

            Comm1.ExecuteNonQuery()

            Comm1.Dispose()

        End If

    End Sub

#End Region

#Region "Procedura che modifica i debiti agenti di un documento"

    ''' <summary>
    ''' Updates the commission movement after the document changes, with the same skip for a paid
    ''' movement as the insert routine. Each stored row that has no paid amount is recomputed
    ''' through InserisciRigaProvvigioneDebito and rewritten with the current document and agent
    ''' data. Nothing is written when no agent is selected.
    ''' </summary>
    Public Sub ModificaInformazioniAgenteDocumentoInTabellaMovimentiAgenti()

        Dim Comm As New OleDbCommand
        Dim Trovato As Boolean = False
        Dim Percprovvigione As String
        Dim Provvigione As Double = 0
        Dim ProvvigioneDaPagare As Double = 0
        Dim ProvvigioneDaAddebitare As Double = 0


        If MovimentoProvvigioneAgenteEsistenteEPagato(CLng(Val(Indice.Text))) = True Then

            Exit Sub

        End If


        g_Comando = "Select * FROM TabellaMovimentiAgenti WHERE IndiceDocumento = " + CStr(Val(Indice.Text)) + " "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Dim myReader As OleDbDataReader

        myReader = Comm.ExecuteReader()

        If myReader.HasRows = True Then

            While myReader.Read()

                Provvigione = 0
                Percprovvigione = 0
                ProvvigioneDaPagare = 0
                ProvvigioneDaAddebitare = 0

                If CodiceAgente.Text = "" Then


                ElseIf Val(myReader("ProvvigionePagata")) = 0 Then


                    Provvigione = InserisciRigaProvvigioneDebito()

                    ' These are the same accrual and sign rules as in
                    ' InserisciMovimentoInTabellaMovimentiAgenti. An unknown rate type closes the
                    ' reader and leaves without updating.
                    If TipoPercentualeAgente.Text = "Su fatturato" Then

                        ProvvigioneDaPagare = Provvigione

                    ElseIf TipoPercentualeAgente.Text = "Al saldo del documento" Then

                        If PagamentoImpostaDocumentoComePagato(CodicePagamento.Text) = True Then

                            ProvvigioneDaPagare = Provvigione

                        Else

                            ProvvigioneDaPagare = 0

                        End If

                    Else

                        myReader.Close()
                        Exit Sub

                    End If


                    If CreaDebito.Checked = True And DaTerzi.Checked = False Then

                        If TipoPercentualeAgente.Text = "Su fatturato" Then

                            ProvvigioneDaPagare = ProvvigioneDaPagare * -1

                        End If

                        Provvigione = Provvigione * -1


                    End If


                    g_Comando = "UPDATE TabellaMovimentiAgenti SET " _
                                      + "CodiceAgente = '" + ConvertiInStringa(CodiceAgente.Text) + "', " _
                                      + "Agente = '" + ConvertiInStringa(Agente.Text) + "', " _
                                      + "DescrizioneLungaAgente = '" + ConvertiInStringa(CodiceAgente.Text) + " - " + ConvertiInStringa(Agente.Text) + "', " _
                                      + "IndiceDocumento = " + CStr(Val(Indice.Text)) + ", " _
                                      + "CodiceDocumento = '" + ConvertiInStringa(CodiceDocumento.Text) + "', " _
                                      + "TipoDocumento = '" + ConvertiInStringa(TipoDocumento.Text) + "', " _
                                      + "NumeroDocumento = " + CStr(Val(NumeroDocumento.Text)) + ", " _
                                      + "SerieDocumento = '" + ConvertiInStringa(SerieDocumento.Text) + "', " _
                                      + "DataDocumento = '" + CStr(DateAndTime.DateValue(DataDocumento.Text)) + "', " _
                                      + "DescrizioneLungaDocumento = '" + ConvertiInStringa(CodiceDocumento.Text) + " - " + ConvertiInStringa(TipoDocumento.Text) + " N°" + CStr(Val(NumeroDocumento.Text)) + ConvertiInStringa(SerieDocumento.Text) + " del " + CStr(DateAndTime.DateValue(DataDocumento.Text)) + "', " _
                                      + "IndiceAnagrafica = " + CStr(Val(IndiceAnagrafica.Text)) + ", "

                    ' The customer columns are rewritten only when the archive is not in the
                    ' cloud. In the cloud case they keep their stored values.
                    If g_ArchivioinCloud = False Then
                        g_Comando = g_Comando + "CodiceAnagrafica = '" + ConvertiInStringa(CodiceAnagrafica.Text) + "', " _
                                     + "RagioneSociale = '" + ConvertiInStringa(RagioneSociale.Text) + "', " _
                                     + "DescrizioneLungaCliente = '" + ConvertiInStringa(CodiceAnagrafica.Text) + " - " + ConvertiInStringa(RagioneSociale.Text) + "', " _
                                     + "Indirizzo = '" + ConvertiInStringa(Indirizzo.Text) + "', " _
                                     + "Cap = '" + ConvertiInStringa(Cap.Text) + "', " _
                                     + "Comune = '" + ConvertiInStringa(Comune.Text) + "', " _
                                     + "Provincia = '" + ConvertiInStringa(Provincia.Text) + "', "
                    End If

                    ' A zero accrued amount is written as null, matching the insert routine.
                    If ProvvigioneDaPagare = 0 Then

                        g_Comando = g_Comando + "Provvigione = " + Str(Provvigione) + " , " _
                                          + "ProvvigioneMaturata = null "

                    Else

                        g_Comando = g_Comando + "Provvigione = " + Str(Provvigione) + " , " _
                                          + "ProvvigioneMaturata = " + Str(ProvvigioneDaPagare) + " "

                    End If

                    ' The update targets every row with this IndiceDocumento, not only the row
                    ' currently being read.
                    g_Comando = g_Comando + "WHERE IndiceDocumento = " + CStr(Val(Indice.Text)) + " "

                    Dim Comm1 As New OleDbCommand

                    Comm1.CommandText = g_Comando
                    Comm1.Connection = ConnessioneDB

                    Comm1.ExecuteNonQuery()

                    Comm1.Dispose()

                End If

            End While

        End If

        myReader.Close()


    End Sub

#End Region


    ''' <summary>
    ''' Asks whether to save and returns True when the caller may go on. On Yes, it saves and
    ''' returns RegistrazioneCompletata, so a failed save returns False. On No, it returns True. Any
    ''' other answer leaves the function at its default of False.
    ''' </summary>
    Public Function VerificaModificato() As Boolean

        Select Case MsgBox("Salvare le modifiche apportate?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore)


            Case MsgBoxResult.Yes

                ' NoMSGConfermaOperazione is raised only around the save call, so that call alone
                ' runs with the flag set.
                NoMSGConfermaOperazione = True
                SalvaDocumento_Click("", AcceptButton)
                NoMSGConfermaOperazione = False

                If RegistrazioneCompletata = True Then

                    VerificaModificato = True

                Else

                    VerificaModificato = False

                End If

                Exit Function

            Case MsgBoxResult.No

                VerificaModificato = True
                Exit Function

            Case MsgBoxResult.Cancel

                Exit Function

        End Select

    End Function

    Private Sub CodiceDocumento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceDocumento.TextChanged
        Modificato = True
    End Sub


    Private Sub TipoDocumento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoDocumento.TextChanged
        Modificato = True
    End Sub


    Private Sub NumeroDocumento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumeroDocumento.TextChanged

        Modificato = True

    End Sub


    Private Sub SerieDocumento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerieDocumento.TextChanged

        Modificato = True

    End Sub


    ''' <summary>
    ''' Every edit marks the document modified. The numbering-year label is refreshed only once the
    ''' text is a valid date by IsDateCris. The IVA settlement date, Enasarco and withholding
    ''' refreshes run on every change.
    ''' </summary>
    Private Sub DataDocumento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataDocumento.TextChanged

        Modificato = True

        If IsDateCris(DataDocumento.Text) = True Then

            AggiornaLabelAnnoNumerazione()

        End If

        AggiornaCampoDataLiquidazioneIva()
        AggiornaEnasarcoAnagrafica()
        AggiornaRitenutaAnagrafica()


    End Sub


    Private Sub Riferimento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Riferimento.TextChanged

        Modificato = True

    End Sub

    Private Sub DataRiferimento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRiferimento.TextChanged

        Modificato = True

        ' The reference date also feeds the IVA settlement date field, so that field is refreshed
        ' along with the modified flag.
        AggiornaCampoDataLiquidazioneIva()


    End Sub

    Private Sub NumeroRiferimento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumeroRiferimento.TextChanged

        Modificato = True


    End Sub

    ''' <summary>
    ''' This handler reacts to MouseUp, not to a value change, so only a mouse click on Fatturato
    ''' marks the document modified here.
    ''' </summary>
    Private Sub Fatturato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Fatturato.MouseUp

        Modificato = True

    End Sub


    Private Sub CodiceBancaAssociata_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceBanca.TextChanged

        Modificato = True

    End Sub

    Private Sub NoteDocumento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteDocumento.TextChanged

        Modificato = True

    End Sub


    Private Sub TrasportoAMezzoDi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrasportoAMezzoDi.TextChanged

        Modificato = True

    End Sub

    Private Sub DataInizioTrasporto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataInizioTrasporto.TextChanged

        Modificato = True

    End Sub

    Private Sub OraInizioTrasporto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OraInizioTrasporto.TextChanged

        Modificato = True


    End Sub

    Private Sub Causale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Causale.TextChanged

        Modificato = True

    End Sub


    ''' <summary>
    ''' Agent commission of the document, computed as InserisciMovimentoInTabellaMovimentiAgenti
    ''' does: each line's taxable amount times its commission rate, or, in the simplified model,
    ''' the document's taxable amount less collection expenses times the agent's rate.
    ''' </summary>
    Public Function InserisciRigaProvvigioneDebito() As Double
        ' ModificaInformazioniAgenteDocumentoInTabellaMovimentiAgenti calls this to get the
        ' commission base before its sign and accrual rules apply. Nothing is written to the
        ' database here.
        Dim Provvigione As Double = 0
        Dim Imponibile As Double
        If ModelloX.Checked = False Then
            ' RowCount - 2 is the same bound as the other grid loops, so the last row is skipped.
            For i As Integer = 0 To Righe.RowCount - 2
                If IvaInclusa.Checked = False Then
                    Imponibile = ConvertiInNumero(Righe.Rows(i).Cells(NumColPrezzoTotale).FormattedValue)
                    Provvigione = Provvigione + (Imponibile / 100) * ConvertiInNumero(Righe.Rows(i).Cells(5).FormattedValue)
                Else
                    Imponibile = FormatNumber(ConvertiInNumero(Righe.Rows(i).Cells(NumColImponibile).FormattedValue), g_DecimaliValuta)
                    Provvigione = FormatNumber(Provvigione + (Imponibile / 100) * ConvertiInNumero(Righe.Rows(i).Cells(5).FormattedValue), g_DecimaliValuta)
                End If
            Next
        Else
            ' Unlike the per-line branch, the agent rate here is read with ConvertiInNumeroPerDB.
            Provvigione = (CalcolaTotaleImponibileOFT() - ConvertiInNumero(ImportoSpeseIncasso.Text)) / 100 * ConvertiInNumeroPerDB(PercentualeProvvigioneAgente.Text)
        End If
        Return Provvigione
    End Function

End Class
